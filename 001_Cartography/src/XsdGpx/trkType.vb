' Models a GPX track: descriptive strings, links, a number, a type, an extensions block and a list
' of track segments, all bound by XmlSerializer through public fields. Plain string fields are
' written only when they are not Nothing, and the properties over them pass values through
' unchanged. The link list, extensions and segment list are created by their properties on first
' read. Callers can use them without setting them up, and the fields stay Nothing until something
' touches them.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="trkType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trkType
        Inherits Object

        ''' <summary>
        ''' Each string element is left out of the output when its field is Nothing and is read back
        ''' as Nothing when absent. An empty string writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("name", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As System.String

        <System.Xml.Serialization.XmlElementAttribute("cmt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcmt As System.String

        <System.Xml.Serialization.XmlElementAttribute("desc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As System.String

        <System.Xml.Serialization.XmlElementAttribute("src", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psrc As System.String

        ''' <summary>
        ''' This is a flattened list: each link is written as its own link element directly under
        ''' the track, with no wrapper element. An empty or Nothing collection writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("link", GetType(linkType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' The number is kept as text because the serializer maps nonNegativeInteger to a string.
        ''' No numeric parsing or range check happens in this class, so callers convert the value
        ''' themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("number", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="nonNegativeInteger", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnumber As System.String

        <System.Xml.Serialization.XmlElementAttribute("type", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptype As System.String

        <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsTrkType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsTrkType

        ''' <summary>
        ''' Each segment becomes a trkseg element, in collection order, with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("trkseg", GetType(trksegType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptrksegCollection As trksegTypeCollection

        ''' <summary>
        ''' The setters in this class accept any string, including Nothing, which drops the element
        ''' from the next output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As System.String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As System.String)
                Me.pname = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property cmt() As System.String
            Get
                Return Me.pcmt
            End Get
            Set(ByVal Value As System.String)
                Me.pcmt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property desc() As System.String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal Value As System.String)
                Me.pdesc = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property src() As System.String
            Get
                Return Me.psrc
            End Get
            Set(ByVal Value As System.String)
                Me.psrc = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter creates an empty list on first read. An empty list serializes to nothing, so
        ''' unlike extensions this has no effect on the output.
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
        ''' The text is stored unchanged, so a value such as "-1" or "abc" is accepted here and
        ''' written as given.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property number() As System.String
            Get
                Return Me.pnumber
            End Get
            Set(ByVal Value As System.String)
                Me.pnumber = Value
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

        ''' <summary>
        ''' Reading this on a track without extensions stores a new extensionsTrkType. After that,
        ''' serialization writes an extensions element even if it holds nothing, so check
        ''' pextensions when only testing presence.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsTrkType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsTrkType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsTrkType)
                Me.pextensions = Value
            End Set
        End Property

        ''' <summary>
        ''' Lazy creation lets callers use the segment list on a fresh track without building it
        ''' first. Assigning Nothing is allowed, and the next read replaces it with an empty list.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property trksegCollection() As trksegTypeCollection
            Get
                If (Me.ptrksegCollection Is Nothing) Then
                    Me.ptrksegCollection = New trksegTypeCollection
                End If
                Return Me.ptrksegCollection
            End Get
            Set(ByVal Value As trksegTypeCollection)
                Me.ptrksegCollection = Value
            End Set
        End Property
    End Class


End Namespace
