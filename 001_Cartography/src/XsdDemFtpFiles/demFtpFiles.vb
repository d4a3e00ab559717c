Namespace XsdDemFtpFiles

    ''' <summary>
    ''' Root of the DEM download list (defs\DemFtpFiles.xml): the server and the files it offers.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="demFtpFiles", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1", IsNullable:=False)> _
    Public Class demFtpFiles

        ''' <summary>
        ''' XmlSerializer writes this public field as the qualified host element. The host property
        ''' below is XmlIgnore, so the value is written once and not twice. A host of Nothing writes
        ''' no host element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="host", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phost As String

        ''' <summary>
        ''' Each item becomes a demFtpFile element directly under the root, with no wrapper element.
        ''' The GetType argument tells the serializer what the untyped ArrayList items are. Nothing
        ''' and an empty collection both write no demFtpFile element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(demFtpFileType), ElementName:="demFtpFile", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdemFtpFileCollection As demFtpFileTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property host() As String
            Get
                Return Me.phost
            End Get
            Set(ByVal Value As String)
                Me.phost = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property demFtpFileCollection() As demFtpFileTypeCollection
            Get
                ' The collection is created lazily, so the getter never returns Nothing and
                ' callers can Add at once. After any read, the field holds an empty collection
                ' instead of Nothing.
                If (Me.pdemFtpFileCollection Is Nothing) Then
                    Me.pdemFtpFileCollection = New demFtpFileTypeCollection
                End If
                Return Me.pdemFtpFileCollection
            End Get
            Set(ByVal Value As demFtpFileTypeCollection)
                ' Assigning Nothing is accepted. The next read of the property replaces it with a
                ' new empty collection.
                Me.pdemFtpFileCollection = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One downloadable DEM file: its name, its folder on the server and its size in bytes.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="demFtpFileType", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class demFtpFileType

        ''' <summary>
        ''' fileName, path and size are written in field order as child elements of each demFtpFile.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="fileName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfileName As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="path", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ppath As String

        ''' <summary>
        ''' psize is a plain Long with no Specified companion, so size is written for every file. A
        ''' document without a size element reads back as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="size", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="long", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psize As Long

        ''' <summary>
        ''' fileName, path and size are pass-throughs to their fields with no checks, so empty
        ''' strings and negative sizes are stored as given.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property fileName() As String
            Get
                Return Me.pfileName
            End Get
            Set(ByVal Value As String)
                Me.pfileName = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property path() As String
            Get
                Return Me.ppath
            End Get
            Set(ByVal Value As String)
                Me.ppath = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property size() As Long
            Get
                Return Me.psize
            End Get
            Set(ByVal Value As Long)
                Me.psize = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This linkType lives in the demFtpFiles namespace. It is a separate type from the linkType
    ''' that XsdGpx collections hold.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.belrifen.it/xsd/demFtpFiles/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkType

        ''' <summary>
        ''' href is serialized as an attribute of the element, not as a child element. Nothing
        ''' leaves the attribute out.
        ''' </summary>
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
