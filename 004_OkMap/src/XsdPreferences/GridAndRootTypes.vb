' Defines the XmlSerializer mappings for part of a preferences document: a directory entry,
' line-styled grid types, label styles built from a fill and a text, sound settings, a width and
' height pair, and the root element class. Each type keeps its data in public p-prefixed fields
' that carry the XML element mappings. Same-named properties marked XmlIgnore wrap those fields
' for use from code. Style-typed properties create an empty style object on first read, so merely
' reading one makes its element appear on the next save. Optional value-typed elements pair their
' field with a Specified flag that the property setter turns on.
Imports system.xml
Imports system.xml.Serialization
Imports System.ComponentModel

Namespace XsdPreferences

''' <summary>
''' Maps the schema type dirType, a directory path plus a subdirectory flag. XmlSerializer reads and
''' writes only the two element fields. The properties are ignored during serialization and exist
''' for code.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="dirType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class dirType

    ''' <summary>
    ''' Written as the directory element in the preferences namespace. With IsNullable False, a
    ''' Nothing value omits the element entirely rather than writing a nil element. The property
    ''' does no lazy creation, so the path stays Nothing until it is assigned or loaded.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("directory", DataType:="string", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdirectory As String

    ''' <summary>
    ''' A Boolean cannot be Nothing, so pincludeSubdirectoriesSpecified controls whether this
    ''' element is present. XmlSerializer pairs the two by the Specified suffix on this field's
    ''' name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("includeSubdirectories", DataType:="boolean", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pincludeSubdirectories As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property directory() As String
        Get
            directory = pdirectory
        End Get
        Set(ByVal value As string)
            pdirectory = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property includeSubdirectories() As Boolean
        Get
            includeSubdirectories = pincludeSubdirectories
        End Get
        Set(ByVal value As Boolean)
            pincludeSubdirectories = value
            ' Raising the flag here means any assignment through the property writes the element,
            ' even False. For example, includeSubdirectories = False writes includeSubdirectories
            ' with the value false. Assigning the field pincludeSubdirectories directly skips
            ' this, so the element stays out of the output while the flag is False.
            pincludeSubdirectoriesSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' When writing, False suppresses the includeSubdirectories element. When reading, the
    ''' serializer sets this True if the element was present. After a load it therefore tells a
    ''' stored False apart from a field that just holds the default.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pincludeSubdirectoriesSpecified As Boolean
End Class

''' <summary>
''' Holds one GPX style line for a grid. gridLatType, gridStdLonType, gridStdLatType, gridNorthType
''' and gridEastType repeat this layout and differ only in their schema type name.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridLonType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridLonType

    ''' <summary>
    ''' The line element belongs to the GPX style namespace, not the preferences namespace, so it
    ''' carries a different namespace from its enclosing element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("line", Type:=GetType(Cartography.XsdGpxStyle.line), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' Lazy creation: the first read on an object without a line stores a new empty line in
            ' pline. The field is then non-Nothing, so the next serialization writes a line
            ' element even if the caller only inspected it.
            If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line
            line = pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            ' Assigning Nothing removes the line element from the output. The next read through
            ' the getter creates a fresh empty line again.
            pline = value
        End Set
    End Property
End Class

''' <summary>
''' Line-only style type for the schema type gridLatType, laid out like gridLonType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridLatType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridLatType

    <System.Xml.Serialization.XmlElementAttribute("line", Type:=GetType(Cartography.XsdGpxStyle.line), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line
            line = pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            pline = value
        End Set
    End Property
End Class

''' <summary>
''' Line-only style type for the schema type gridStdLonType, laid out like gridLonType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridStdLonType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridStdLonType

    <System.Xml.Serialization.XmlElementAttribute("line", Type:=GetType(Cartography.XsdGpxStyle.line), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line
            line = pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            pline = value
        End Set
    End Property
End Class

''' <summary>
''' Line-only style type for the schema type gridStdLatType, laid out like gridLonType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridStdLatType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridStdLatType

    <System.Xml.Serialization.XmlElementAttribute("line", Type:=GetType(Cartography.XsdGpxStyle.line), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line
            line = pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            pline = value
        End Set
    End Property
End Class

''' <summary>
''' Label style combining a fill and a text element, both from the GPX style namespace.
''' gridMetLabType and georefLabType share this exact layout.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridLonLatLabType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridLonLatLabType

    <System.Xml.Serialization.XmlElementAttribute("fill", Type:=GetType(Cartography.XsdGpxStyle.fill), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfill As Cartography.XsdGpxStyle.fill
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property fill() As Cartography.XsdGpxStyle.fill
        Get
            ' Fill and text are created lazily and independently. Reading only text leaves pfill
            ' Nothing, and then only the text element is written.
            If pfill Is Nothing Then pfill = New Cartography.XsdGpxStyle.fill
            fill = pfill
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.fill)
            pfill = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("text", Type:=GetType(Cartography.XsdGpxStyle.text), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property text() As Cartography.XsdGpxStyle.text
        Get
            ' Same lazy pattern as fill: a read on an object that has no text stores an empty text
            ' object, which is serialized from then on.
            If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text
            text = ptext
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.text)
            ptext = value
        End Set
    End Property
End Class

''' <summary>
''' Line-only style type for the schema type gridNorthType, laid out like gridLonType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridNorthType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridNorthType

    <System.Xml.Serialization.XmlElementAttribute("line", Type:=GetType(Cartography.XsdGpxStyle.line), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' As in the other line types, a read here stores an empty line that will be serialized
            ' unless it is later set back to Nothing.
            If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line
            line = pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            pline = value
        End Set
    End Property
End Class

''' <summary>
''' Line-only style type for the schema type gridEastType, laid out like gridLonType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridEastType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridEastType

    <System.Xml.Serialization.XmlElementAttribute("line", Type:=GetType(Cartography.XsdGpxStyle.line), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            If pline Is Nothing Then pline = New Cartography.XsdGpxStyle.line
            line = pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            pline = value
        End Set
    End Property
End Class

''' <summary>
''' Fill and text label style for the schema type gridMetLabType, laid out like gridLonLatLabType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="gridMetLabType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class gridMetLabType

    <System.Xml.Serialization.XmlElementAttribute("fill", Type:=GetType(Cartography.XsdGpxStyle.fill), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfill As Cartography.XsdGpxStyle.fill
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property fill() As Cartography.XsdGpxStyle.fill
        Get
            If pfill Is Nothing Then pfill = New Cartography.XsdGpxStyle.fill
            fill = pfill
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.fill)
            pfill = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("text", Type:=GetType(Cartography.XsdGpxStyle.text), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property text() As Cartography.XsdGpxStyle.text
        Get
            If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text
            text = ptext
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.text)
            ptext = value
        End Set
    End Property
End Class

''' <summary>
''' Fill and text label style for the schema type georefLabType, laid out like gridLonLatLabType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="georefLabType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class georefLabType

    <System.Xml.Serialization.XmlElementAttribute("fill", Type:=GetType(Cartography.XsdGpxStyle.fill), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfill As Cartography.XsdGpxStyle.fill
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property fill() As Cartography.XsdGpxStyle.fill
        Get
            If pfill Is Nothing Then pfill = New Cartography.XsdGpxStyle.fill
            fill = pfill
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.fill)
            pfill = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("text", Type:=GetType(Cartography.XsdGpxStyle.text), form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property text() As Cartography.XsdGpxStyle.text
        Get
            If ptext Is Nothing Then ptext = New Cartography.XsdGpxStyle.text
            text = ptext
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.text)
            ptext = value
        End Set
    End Property
End Class

''' <summary>
''' Three sound settings stored as plain strings. None of them is lazily created, so each element is
''' omitted while its field is Nothing. Values are written exactly as assigned, and their content is
''' not checked.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="soundsType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class soundsType
    <System.Xml.Serialization.XmlElementAttribute("anchorAlarm", DataType:="string", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public panchorAlarm As String

    <System.Xml.Serialization.XmlElementAttribute("wptApproach", DataType:="string", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwptApproach As String

    <System.Xml.Serialization.XmlElementAttribute("wptProximityApproach", DataType:="string", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwptProximityApproach As String
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property anchorAlarm() As String
        Get
            anchorAlarm = panchorAlarm
        End Get
        Set(ByVal value As String)
            panchorAlarm = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wptApproach() As String
        Get
            wptApproach = pwptApproach
        End Get
        Set(ByVal value As String)
            pwptApproach = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property wptProximityApproach() As String
        Get
            wptProximityApproach = pwptProximityApproach
        End Get
        Set(ByVal value As String)
            pwptProximityApproach = value
        End Set
    End Property
End Class

''' <summary>
''' Width and height as integers. Each one is optional in the XML through its own Specified flag,
''' following the same pattern as includeSubdirectories in dirType.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="sizeType"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class sizeType
    <System.Xml.Serialization.XmlElementAttribute("width", DataType:="int", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwidth As Integer

    ''' <summary>
    ''' False by default, so a new sizeType writes no width element even though pwidth holds 0.
    ''' Setting width through the property turns it on; for example, width = 800 writes a width
    ''' element containing 800.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwidthSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("height", DataType:="int", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pheight As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pheightSpecified As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property width() As Integer
        Get
            width = pwidth
        End Get
        Set(ByVal value As Integer)
            pwidth = value
            pwidthSpecified = True
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property height() As Integer
        Get
            height = pheight
        End Get
        Set(ByVal value As Integer)
            pheight = value
            ' Height is tracked separately from width. Setting only width = 800 leaves
            ' pheightSpecified False, and the output then carries width alone.
            pheightSpecified = True
        End Set
    End Property
End Class

''' <summary>
''' Binds the root element name preferences, in the preferences namespace, to the content model of
''' preferencesType. It adds no members, so loading or saving a whole preferences document goes
''' through this class while the data lives in the base type.
''' </summary>
<System.Serializable(), _
    System.Xml.Serialization.XmlRoot(ElementName:="preferences", IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/preferences/1/1")> _
Public Class preferences
    Inherits preferencesType
End Class
End Namespace
