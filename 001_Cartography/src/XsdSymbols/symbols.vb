Namespace XsdSymbols

    ''' <summary>
    ''' Root of the waypoint symbol list (defs\Symbols.xml).
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="symbols", [Namespace]:="http://www.belrifen.it/xsd/symbols/1/1", IsNullable:=False)> _
    Public Class symbols

        ''' <summary>
        ''' version and creator are attributes on the root element, each left out when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        ''' <summary>
        ''' Each symbol becomes a repeated symbol element directly under the root, with no wrapper
        ''' element. Entries keep the order of the collection, and nothing here checks that num
        ''' values are unique.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(symbolType), ElementName:="symbol", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/symbols/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psymbolCollection As symbolTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set(ByVal Value As String)
                Me.pversion = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set(ByVal Value As String)
                Me.pcreator = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property symbolCollection() As symbolTypeCollection
            Get
                ' Lazy creation lets a new symbols object be filled through symbolCollection
                ' without assigning a collection first. An empty collection writes no symbol
                ' elements, just as Nothing does, so the output is the same either way.
                If (Me.psymbolCollection Is Nothing) Then
                    Me.psymbolCollection = New symbolTypeCollection
                End If
                Return Me.psymbolCollection
            End Get
            Set(ByVal Value As symbolTypeCollection)
                Me.psymbolCollection = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One entry of the list, a number and its description, both written as child elements with num
    ''' before desc.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="symbolType", [Namespace]:="http://www.belrifen.it/xsd/symbols/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class symbolType

        ''' <summary>
        ''' A value type without a Specified partner, so num is always written, and an entry never
        ''' given a number writes 0. A non-integer num in a file fails deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="num", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/symbols/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnum As Integer

        ''' <summary>
        ''' Omitted when Nothing, so an entry can carry a num with no desc element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/symbols/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property num() As Integer
            Get
                Return Me.pnum
            End Get
            Set(ByVal Value As Integer)
                Me.pnum = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal Value As String)
                Me.pdesc = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A separate type from the linkType in XsdProjectionPresets: it has the same shape but a
    ''' different XML namespace, so an instance of one cannot stand in for the other.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.belrifen.it/xsd/symbols/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phref As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property href() As String
            Get
                Return Me.phref
            End Get
            Set(ByVal Value As String)
                Me.phref = Value
            End Set
        End Property
    End Class

End Namespace
