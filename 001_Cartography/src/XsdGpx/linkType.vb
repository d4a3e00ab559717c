' Maps a GPX link: href as an attribute plus optional text and type child elements, all held as
' strings in public fields that XmlSerializer binds to. Properties that the serializer ignores
' pass the same values through unchanged.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="linkType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkType
        Inherits Object

        ''' <summary>
        ''' This is held as a plain string, and nothing in this class parses or checks it as a URI.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("href", DataType:="anyURI"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phref As System.String

        ''' <summary>
        ''' A child element is written only when its field is not Nothing, because IsNullable False
        ''' suppresses xsi:nil. An empty string still writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("text", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptext As System.String

        <System.Xml.Serialization.XmlElementAttribute("type", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property href() As System.String
            Get
                Return Me.phref
            End Get
            Set(ByVal Value As System.String)
                Me.phref = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property text() As System.String
            Get
                Return Me.ptext
            End Get
            Set(ByVal Value As System.String)
                Me.ptext = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property type() As System.String
            Get
                Return Me.ptype
            End Get
            Set(ByVal Value As System.String)
                Me.ptype = Value
            End Set
        End Property
    End Class


End Namespace
