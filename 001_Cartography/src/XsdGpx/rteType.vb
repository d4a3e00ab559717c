Namespace XsdGpx

    ''' <summary>
    ''' A route: its fields, extensions and route points in the GPX 1.1 order.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="rteType", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class rteType

        ''' <summary>
        ''' Fields are written as child elements of rte in declaration order: name, cmt, desc, src,
        ''' link, number, type, extensions, then rtept. Each string element is left out while
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        ''' <summary>
        ''' cmt, desc and src are plain text elements with no length or content checks.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="cmt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcmt As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="src", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psrc As String

        ''' <summary>
        ''' Links are repeated link elements directly under rte, with no wrapper. An empty
        ''' collection writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' number is held as a String even though its schema type is nonNegativeInteger. Any
        ''' arithmetic needs a parse first, and Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="number", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnumber As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As String

        ''' <summary>
        ''' Routes use extensionsRteType, not the extensionsType2 used by gpx and metadata. Code
        ''' handling route extensions must use this type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsRteType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsRteType

        ''' <summary>
        ''' Route points reuse wptType and are written as rtept elements, last among rte's children.
        ''' List order is the order in which the points are written and read back.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(wptType), ElementName:="rtept", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prteptCollection As wptTypeCollection

        ''' <summary>
        ''' name, cmt, desc and src are pass-throughs to their fields.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As String)
                Me.pname = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property cmt() As String
            Get
                Return Me.pcmt
            End Get
            Set(ByVal Value As String)
                Me.pcmt = Value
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

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property src() As String
            Get
                Return Me.psrc
            End Get
            Set(ByVal Value As String)
                Me.psrc = Value
            End Set
        End Property

        ''' <summary>
        ''' The link collection is created on first read. Because an empty collection writes no link
        ''' element, the read does not change the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal Value As linkTypeCollection)
                Me.plinkCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' number is stored without checking that it is numeric or non-negative.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property number() As String
            Get
                Return Me.pnumber
            End Get
            Set(ByVal Value As String)
                Me.pnumber = Value
            End Set
        End Property

        ''' <summary>
        ''' type is free text stored as given.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal Value As String)
                Me.ptype = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading extensions creates an empty extensionsRteType. After that, the route is written
        ''' with an empty extensions element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsRteType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsRteType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsRteType)
                Me.pextensions = Value
            End Set
        End Property

        ''' <summary>
        ''' Callers can append route points straight after reading, since the getter never returns
        ''' Nothing. An empty list writes no rtept element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rteptCollection() As wptTypeCollection
            Get
                If (Me.prteptCollection Is Nothing) Then
                    Me.prteptCollection = New wptTypeCollection
                End If
                Return Me.prteptCollection
            End Get
            Set(ByVal Value As wptTypeCollection)
                ' Assigning Nothing is accepted. The next read replaces it with a new empty
                ' wptTypeCollection.
                Me.prteptCollection = Value
            End Set
        End Property
    End Class

End Namespace
