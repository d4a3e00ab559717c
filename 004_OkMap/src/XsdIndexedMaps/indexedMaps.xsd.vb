' Maps the indexedMaps schema namespace onto classes that XmlSerializer reads and writes. Each XML
' attribute or element is stored in a public field that carries the serialization attributes, and
' a same-named property marked XmlIgnore wraps that field for callers. Each value-type field is
' paired with a Boolean named after it plus "Specified". XmlSerializer writes the value only when
' that flag is True, and sets the flag to True when the value is present in the input. Property
' setters raise the flag. Getters of reference-type children create an empty child on first read.
' The root element indexedMaps takes all of its members from indexedMapsType.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace XsdIndexedMaps
    ''' <summary>
    '''Definizione del tipo complesso &lt;extensions&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="extensionsType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class extensionsType
        ''' <summary>
        '''/// accetta qualsiasi estensione definita mediante estensioni del tag indexedMap in un namespace differente da http://www.okmap.it/xsd/indexedMaps/2/1, purché valida
        ''' </summary>
        <XmlAnyElement()> _
        Public Any As System.Xml.XmlElement()
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;bounds&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="boundsType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class boundsType
        ''' <summary>
        ''' Holds the minlat attribute. Because Decimal cannot be Nothing, XmlSerializer relies on
        ''' pminlatSpecified to tell an absent attribute from a real zero.
        ''' </summary>
        <XmlAttribute(AttributeName:="minlat", DataType:="decimal")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pminlat As Decimal
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. By the Specified naming rule, XmlSerializer
        ''' checks it before writing minlat and sets it to True when minlat is read from input.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pminlatSpecified As Boolean
        ''' <summary>
        ''' Uses the same field and flag pairing as minlat. The four bounds are tracked separately,
        ''' so a bounds element can carry any subset of them.
        ''' </summary>
        <XmlAttribute(AttributeName:="minlon", DataType:="decimal")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pminlon As Decimal
        ''' <summary>
        ''' Flag for pminlon. It is False for a new instance, so minlon is left out until the
        ''' property is set or the attribute is read.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pminlonSpecified As Boolean
        ''' <summary>
        ''' Holds the maxlat attribute, which is written only when pmaxlatSpecified is True.
        ''' </summary>
        <XmlAttribute(AttributeName:="maxlat", DataType:="decimal")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pmaxlat As Decimal
        ''' <summary>
        ''' Flag for pmaxlat, following the same Specified rule.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pmaxlatSpecified As Boolean
        ''' <summary>
        ''' Holds the maxlon attribute, which is written only when pmaxlonSpecified is True.
        ''' </summary>
        <XmlAttribute(AttributeName:="maxlon", DataType:="decimal")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pmaxlon As Decimal
        ''' <summary>
        ''' Flag for pmaxlon, following the same Specified rule.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pmaxlonSpecified As Boolean
        ''' <summary>
        '''/// attributo minlat con valori numerici arbitrari compresi tra -90.00000 e 90.00000 
        ''' </summary>
        <XmlIgnore()> _
        Public Property minlat() As Decimal
            Get
                ' Returns 0 when the attribute was absent from the input. Check pminlatSpecified
                ' to tell that case from a genuine latitude of 0.
                Return pminlat
            End Get
            Set(ByVal value As Decimal)
                ' Callers that write the field directly bypass the flag, so their value is not
                ' serialized unless they also set pminlatSpecified.
                pminlat = value
                ' The flag, not the value, decides output. Assigning 0 still produces minlat="0"
                ' on serialization.
                pminlatSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// attributo minlon con valori numerici arbitrari compresi tra -1800000 e 1800000
        ''' </summary>
        <XmlIgnore()> _
        Public Property minlon() As Decimal
            Get
                Return pminlon
            End Get
            Set(ByVal value As Decimal)
                pminlon = value
                ' After any assignment through the property, minlon is always emitted. To drop it
                ' again, clear pminlonSpecified directly.
                pminlonSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// attributo maxlat con valori numerici arbitrari compresi tra -90.00000 e 90.00000 
        ''' </summary>
        <XmlIgnore()> _
        Public Property maxlat() As Decimal
            Get
                Return pmaxlat
            End Get
            Set(ByVal value As Decimal)
                pmaxlat = value
                ' Setting maxlat through the property makes it serialized from then on.
                pmaxlatSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// attributo maxlon con valori numerici arbitrari compresi tra -1800000 e 1800000
        ''' </summary>
        <XmlIgnore()> _
        Public Property maxlon() As Decimal
            Get
                Return pmaxlon
            End Get
            Set(ByVal value As Decimal)
                pmaxlon = value
                ' Setting maxlon through the property makes it serialized from then on.
                pmaxlonSpecified = True
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;size&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="sizeType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class sizeType
        ''' <summary>
        ''' The width child element is qualified in the indexedMaps namespace. IsNullable False
        ''' means that an unspecified value leaves the element out rather than writing xsi:nil.
        ''' </summary>
        <XmlElement(ElementName:="width", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pwidth As Int32
        ''' <summary>
        ''' When this is False, the width element is omitted on output.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pwidthSpecified As Boolean
        ''' <summary>
        ''' The height element follows the same rules as width.
        ''' </summary>
        <XmlElement(ElementName:="height", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pheight As Int32
        ''' <summary>
        ''' When this is False, the height element is omitted on output.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pheightSpecified As Boolean
        ''' <summary>
        '''/// tag width con valori interi indicanti fattori di scala
        ''' </summary>
        <XmlIgnore()> _
        Public Property width() As Int32
            Get
                Return pwidth
            End Get
            Set(ByVal value As Int32)
                pwidth = value
                ' Assigning width through the property, even 0, causes a width element to be
                ' written.
                pwidthSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// tag height con valori interi indicanti fattori di scala
        ''' </summary>
        <XmlIgnore()> _
        Public Property height() As Int32
            Get
                Return pheight
            End Get
            Set(ByVal value As Int32)
                pheight = value
                ' Assigning height through the property causes a height element to be written.
                pheightSpecified = True
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;datum&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="datumType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class datumType
        ''' <summary>
        ''' The idDatum element is an Int32 and is written only when pidDatumSpecified is True.
        ''' </summary>
        <XmlElement(ElementName:="idDatum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pidDatum As Int32
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pidDatumSpecified As Boolean
        ''' <summary>
        ''' As a reference type, pname needs no Specified flag. With IsNullable False, Nothing
        ''' leaves the name element out, while an empty string still writes an empty element.
        ''' </summary>
        <XmlElement(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pname As String
        ''' <summary>
        '''/// ID del datum corrispondente ad un valore intero
        ''' </summary>
        <XmlIgnore()> _
        Public Property idDatum() As Int32
            Get
                Return pidDatum
            End Get
            Set(ByVal value As Int32)
                pidDatum = value
                ' Assigning the property marks idDatum for output.
                pidDatumSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// nome del datum, generalmente api-name
        ''' </summary>
        <XmlIgnore()> _
        Public Property name() As String
            Get
                Return pname
            End Get
            Set(ByVal value As String)
                ' Setting Nothing here is how a caller removes the name element from the output.
                pname = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;projectionPreset&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="projectionPresetType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class projectionPresetType
        ''' <summary>
        ''' The preset id uses the same Int32 field and flag pattern as idDatum.
        ''' </summary>
        <XmlElement(ElementName:="idProjectionPreset", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pidProjectionPreset As Int32
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pidProjectionPresetSpecified As Boolean
        ''' <summary>
        ''' The name element is omitted when pname is Nothing.
        ''' </summary>
        <XmlElement(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pname As String
        ''' <summary>
        ''' Holds the nested projection element, serialized as a projectionType. It is left out when
        ''' pprojection is Nothing.
        ''' </summary>
        <XmlElement(Type:=GetType(projectionType), ElementName:="projection", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pprojection As projectionType
        ''' <summary>
        '''/// ID di preset di proiezione corrispondente ad un valore intero
        ''' </summary>
        <XmlIgnore()> _
        Public Property idProjectionPreset() As Int32
            Get
                Return pidProjectionPreset
            End Get
            Set(ByVal value As Int32)
                pidProjectionPreset = value
                ' Assigning the property marks idProjectionPreset for output.
                pidProjectionPresetSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// nome della proiezione
        ''' </summary>
        <XmlIgnore()> _
        Public Property name() As String
            Get
                Return pname
            End Get
            Set(ByVal value As String)
                pname = value
            End Set
        End Property
        ''' <summary>
        '''/// puntamento ad un elemento &lt;projection&gt; di tipo projectionType che include una proiezione
        ''' </summary>
        <XmlIgnore()> _
        Public Property projection() As projectionType
            Get
                ' Reading the property on a preset with no projection creates an empty
                ' projectionType and stores it. A later serialization then writes an empty
                ' projection element. To test for presence without creating one, check pprojection
                ' directly.
                If Me.pprojection Is Nothing Then Me.pprojection = New projectionType
                Return pprojection
            End Get
            Set(ByVal value As projectionType)
                ' Accepts Nothing, which drops the projection element until the getter is next
                ' read.
                pprojection = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;projection&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="projectionType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class projectionType
        ''' <summary>
        ''' The idProjection element is written only when pidProjectionSpecified is True.
        ''' </summary>
        <XmlElement(ElementName:="idProjection", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pidProjection As Int32
        ''' <summary>
        ''' XmlSerializer sets this flag when idProjection is present in the input.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pidProjectionSpecified As Boolean
        ''' <summary>
        ''' The name element is omitted when pname is Nothing.
        ''' </summary>
        <XmlElement(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pname As String
        ''' <summary>
        '''/// ID della proiezione corrispondente ad un valore intero
        ''' </summary>
        <XmlIgnore()> _
        Public Property idProjection() As Int32
            Get
                Return pidProjection
            End Get
            Set(ByVal value As Int32)
                pidProjection = value
                ' Assigning the property marks idProjection for output.
                pidProjectionSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// nome della proiezione, generalmente api-name
        ''' </summary>
        <XmlIgnore()> _
        Public Property name() As String
            Get
                Return pname
            End Get
            Set(ByVal value As String)
                ' Sets no flag, because a string's presence in the XML follows only from whether
                ' it is Nothing.
                pname = value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' Classe principale dell'assemblato xsd indexedMaps.xsd
    ''' </summary>
    <Serializable()> _
    <XmlRoot(ElementName:="indexedMaps", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1", IsNullable:=False)> _
    Public Class indexedMaps
        Inherits indexedMapsType
    End Class
End Namespace
