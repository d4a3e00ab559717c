Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="copyrightType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class copyrightType
        Inherits Object

        ''' <summary>
        ''' The author value is written as an XML attribute, not as a child element, so a Nothing
        ''' value leaves the attribute out of the output entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("author", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As System.String

        ''' <summary>
        ''' Year and license are stored as text. Nothing here checks the gYear or URI format, so any
        ''' string is written as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("year", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pyear As System.String

        ''' <summary>
        ''' With IsNullable False, a Nothing license is left out of the output instead of being
        ''' written with xsi:nil, and year works the same way. The serializer reads and writes the
        ''' p-fields directly.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("license", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plicense As System.String

        ''' <summary>
        ''' The properties are marked XmlIgnore so that each value is serialized only once, through
        ''' its p-field. They are plain pass-throughs that create nothing on read, so reading
        ''' author, year or license never changes what gets written, unlike the object-valued
        ''' properties of the other types here.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As System.String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal Value As System.String)
                ' Assigning Nothing removes the author attribute from the next write, and the same
                ' holds for year and license through their setters.
                Me.pauthor = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property year() As System.String
            Get
                Return Me.pyear
            End Get
            Set(ByVal Value As System.String)
                Me.pyear = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property license() As System.String
            Get
                Return Me.plicense
            End Get
            Set(ByVal Value As System.String)
                Me.plicense = Value
            End Set
        End Property
    End Class


End Namespace
