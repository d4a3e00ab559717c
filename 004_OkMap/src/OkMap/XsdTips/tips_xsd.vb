' Defines three classes that XmlSerializer maps to and from XML types in one fixed schema
' namespace. Each class stores its data in public fields whose names start with p, and only those
' fields carry the serialization attributes. Each field decides whether its value is written as an
' XML attribute or as a qualified child element. The matching properties read and write the same
' fields and are marked XmlIgnore, so each value is serialized once, under the field's mapping.
' All values are plain strings.
Option Strict On
Option Explicit On

Namespace OkMap.XsdTips
''' <summary>
''' A link: an href attribute plus text and type child elements, all in the tips namespace.
''' </summary>
<Global.System.Serializable()> _
<Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.maptips.example/xsd/tips/1/1")> _
<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class linkType
    Inherits Object

    ''' <summary>
    ''' Serialized as the unqualified href attribute; the anyURI data type still leaves the value a
    ''' String.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI")> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public phref As String
    ''' <summary>
    ''' Written as a namespace-qualified text element. Because IsNullable is False, a Nothing value
    ''' leaves the element out rather than writing an xsi:nil element.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute("text", IsNullable:=False, [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As String
    <Global.System.Xml.Serialization.XmlElementAttribute("type", IsNullable:=False, [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptype As String
    ''' <summary>
    ''' Without XmlIgnore the serializer would also pick up this public property and write the value
    ''' twice, since the property and phref share one value.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set(ByVal value As String)
            Me.phref = value
        End Set
    End Property
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set(ByVal value As String)
            Me.ptext = value
        End Set
    End Property
    ''' <summary>
    ''' The brackets let the reserved word Type be used as the property name; callers still write
    ''' obj.type.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property [type]() As String
        Get
            Return Me.ptype
        End Get
        Set(ByVal value As String)
            Me.ptype = value
        End Set
    End Property

End Class

''' <summary>
''' An email address split into id and domain. Both are attributes, so the element itself has no
''' child content.
''' </summary>
<Global.System.Serializable()> _
<Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.maptips.example/xsd/tips/1/1")> _
<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class emailType
    Inherits Object

    ''' <summary>
    ''' Serialized as the id attribute; a Nothing value leaves the attribute out.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string")> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pid As String
    <Global.System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string")> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdomain As String

    ''' <summary>
    ''' Property wrapper over pid. XmlIgnore keeps it out of the XML so only the field is mapped.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set(ByVal value As String)
            Me.pid = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set(ByVal value As String)
            Me.pdomain = value
        End Set
    End Property
End Class

<Global.System.Serializable()> _
<Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.maptips.example/xsd/tips/1/1")> _
<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class copyrightType
    Inherits Object

    <Global.System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string")> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pauthor As String
    ''' <summary>
    ''' Declared as gYear but kept as a String, so the value keeps its original text form.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute("year", IsNullable:=False, [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pyear As String
    ''' <summary>
    ''' The license is written as a qualified license element holding an anyURI string, which is
    ''' left out when Nothing.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute("license", IsNullable:=False, [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plicense As String
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set(ByVal value As String)
            Me.pauthor = value
        End Set
    End Property
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set(ByVal value As String)
            Me.pyear = value
        End Set
    End Property
    ''' <summary>
    ''' As with the other properties, XmlIgnore stops license from being serialized a second time
    ''' next to plicense.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property license() As String
        Get
            Return Me.plicense
        End Get
        Set(ByVal value As String)
            Me.plicense = value
        End Set
    End Property
End Class

End Namespace
