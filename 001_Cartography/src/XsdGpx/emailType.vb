' Maps the two string attributes of a GPX email type, id and domain, to public fields that
' XmlSerializer binds to. Properties that the serializer ignores read and write the same fields.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="emailType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class emailType
        Inherits Object

        ''' <summary>
        ''' String attributes need no Specified flag. A field left as Nothing makes the serializer
        ''' omit the attribute, and an absent attribute leaves the field Nothing on read.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("id", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pid As System.String

        <System.Xml.Serialization.XmlAttributeAttribute("domain", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdomain As System.String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property id() As System.String
            Get
                Return Me.pid
            End Get
            Set(ByVal Value As System.String)
                Me.pid = Value
            End Set
        End Property

        ''' <summary>
        ''' The value is stored as it is, and nothing in this class joins id and domain into one
        ''' address.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property domain() As System.String
            Get
                Return Me.pdomain
            End Get
            Set(ByVal Value As System.String)
                Me.pdomain = Value
            End Set
        End Property
    End Class


End Namespace
