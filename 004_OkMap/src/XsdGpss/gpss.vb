' Maps the gpss XML vocabulary onto classes that XmlSerializer reads and writes. gpsType describes
' one device setup: protocol, device, direction, which of waypoints, routes and tracks it handles,
' a command and a turnoff flag. metadataType carries document-level details, and gpss binds the
' root element. Each class keeps its XML in public p-prefixed fields that carry the serializer
' attributes, and same-named properties marked XmlIgnore wrap those fields for program code, so
' each value is mapped once. Optional Boolean and date elements are paired with a Specified flag
' that the property setters raise, and that flag decides whether the element is written. Nested
' types such as personType, linkTypeCollection and extensionsType come from XsdGpxLoads.
Imports System.ComponentModel
Imports XsdGpxLoads

Namespace XsdGpss
    ''' <summary>
    ''' Tipo relativo alla decodifica XML di gpss
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpsType", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class gpsType
        '<!-- an optional protocol, that use for communication, define as optional attribute -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="protocol", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pprotocol As String
        '<!-- an optional device field that use for communication, define as optional attribute -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="device", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pdevice As String
        '<!-- an optional parameter that define a direction of gpx file of routes or of tracks or else) that gps operates with -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="direction", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pdirection As String
        '<!-- an optional variable that define the gps with waypoints use -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="waypoints", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pwaypoints As Boolean
        ''' <summary>
        ''' XmlSerializer pairs a Boolean field named after a member plus Specified with that
        ''' member. While it is False the waypoints element is left out on write, and reading a
        ''' document sets it True when the element is present. A Boolean cannot be Nothing, so this
        ''' flag is what tells an absent element apart from one holding false.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public pwaypointsSpecified As Boolean
        '<!-- an optional variable that define the gps with routes use -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="routes", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public proutes As Boolean
        ''' <summary>
        ''' Same pairing for routes. Assigning proutes directly leaves this flag False, so the value
        ''' is dropped on write unless the routes property is used or the flag is set by hand.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public proutesSpecified As Boolean
        '<!-- an optional variable that define the gps with tracks -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="tracks", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpss/1/1" _
        ), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptracks As Boolean
        ''' <summary>
        ''' Presence flag for tracks, kept in step by the tracks setter; while False the tracks
        ''' element is omitted whatever ptracks holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public ptracksSpecified As Boolean
        '<!-- a command variable for use on gps -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="command", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pcommand As String
        '<!-- a variable that define if the use of gps is interrupted -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="turnoff", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pturnoff As Boolean
        ''' <summary>
        ''' Presence flag for turnoff; without it a turnoff element would be omitted even when
        ''' pturnoff is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
            EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public pturnoffSpecified As Boolean

        ''' <summary>
        ''' XmlIgnore keeps these properties out of the mapping so each value is serialized only
        ''' through its field. String properties need no presence flag because XmlSerializer leaves
        ''' out a string element whose value is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property protocol() As String
            Get
                Return Me.pprotocol
            End Get
            Set(ByVal value As String)
                Me.pprotocol = value
            End Set
        End Property 'pprotocol
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property device() As String
            Get
                Return Me.pdevice
            End Get
            Set(ByVal value As String)
                Me.pdevice = value
            End Set
        End Property 'pdevice
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property direction() As String
            Get
                Return Me.pdirection
            End Get
            Set(ByVal value As String)
                Me.pdirection = value
            End Set
        End Property 'pdirection
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property waypoints() As Boolean
            Get
                Return Me.pwaypoints
            End Get
            Set(ByVal value As Boolean)
                Me.pwaypoints = value
                ' Any assignment through the property, even False, marks the element present, so
                ' setting waypoints = False writes a waypoints element holding false rather than
                ' omitting it.
                Me.pwaypointsSpecified = True
            End Set
        End Property 'pwaypoints
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property routes() As Boolean
            Get
                Return Me.proutes
            End Get
            Set(ByVal value As Boolean)
                Me.proutes = value
                ' Marks routes present for the next serialization, whatever value was assigned.
                Me.proutesSpecified = True
            End Set
        End Property 'proutes
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property tracks() As Boolean
            Get
                Return Me.ptracks
            End Get
            Set(ByVal value As Boolean)
                Me.ptracks = value
                Me.ptracksSpecified = True
            End Set
        End Property 'ptracks
        ''' <summary>
        ''' command is kept as plain text; nothing in this class parses or checks it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property command() As String
            Get
                Return Me.pcommand
            End Get
            Set(ByVal value As String)
                Me.pcommand = value
            End Set
        End Property 'pcommand
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property turnoff() As Boolean
            Get
                Return Me.pturnoff
            End Get
            Set(ByVal value As Boolean)
                Me.pturnoff = value
                ' Marks turnoff present; going back to absent is possible only by clearing
                ' pturnoffSpecified directly, since no setter here sets it False.
                Me.pturnoffSpecified = True
            End Set
        End Property 'pturnoff
    End Class

    ''' <summary>
    ''' Tipo relativo alla decodifica XML di metadata
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class metadataType
        '<!-- the name of source file-->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pname As String
        '<!-- a description of source document -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pdesc As String
        '<!-- Difines the document author -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(personType), ElementName:="author", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pauthor As personType
        '<!-- Copyright holder -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pcopyright As copyrightType

        ''' <summary>
        ''' An ArrayList field with XmlElement(GetType(linkType)) is written as a flat run of link
        ''' elements directly under metadata, one per item, with no wrapping element. The element
        ''' names are qualified with the gpss namespace even though linkType itself is declared in
        ''' the gpxLoads namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
            EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection
        '<!-- Creation date -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptime As Date = Date.Now
        ''' <summary>
        ''' ptime starts at Date.Now when the object is built, but this flag starts False, so that
        ''' default is not written unless time or timeUtc is assigned or the flag is set. After
        ''' reading a document it is True only if a time element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
           EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
           Public ptimeSpecified As Boolean
        '<!-- Keywords -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pkeywords As String
        '<!-- Extension example -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpss/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property 'pname
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                Me.pdesc = value
            End Set
        End Property 'pdesc
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property author() As personType
            Get
                ' The getter creates an empty personType on first read. Merely reading author
                ' therefore makes pauthor non-Nothing, and an empty author element is written on
                ' the next serialization.
                If Me.pauthor Is Nothing Then
                    Me.pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal value As personType)
                Me.pauthor = value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property copyright() As copyrightType
            Get
                If Me.pcopyright Is Nothing Then
                    Me.pcopyright = New copyrightType
                End If
                Return Me.pcopyright
            End Get
            Set(ByVal value As copyrightType)
                Me.pcopyright = value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property linkCollection() As linkTypeCollection
            Get
                ' Returns a new empty collection when none exists, so callers can Add without a
                ' null check; an empty collection writes no link elements.
                If Me.plinkCollection Is Nothing Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                Me.plinkCollection = value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property time() As Date
            Get
                Return Me.ptime
            End Get
            Set(ByVal value As Date)
                Me.ptime = value
                ' Assigning the time marks it present so it is serialized, replacing the unwritten
                ' Date.Now default.
                Me.ptimeSpecified = True
            End Set
        End Property 'ptime
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property timeUtc() As Date
            Get
                ' Converts the stored value to UTC. For example, in a UTC+2 zone a stored local
                ' 14:00 reads back as 12:00; a value whose Kind is already Utc comes back
                ' unchanged.
                Return Me.ptime.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' Stores the value as local time, so time and timeUtc are two views of one field.
                ' ToLocalTime treats a value whose Kind is Unspecified as UTC and shifts it, while
                ' a Local value is kept as is.
                Me.ptime = value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property 'ptime
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal value As String)
                Me.pkeywords = value
            End Set
        End Property 'pkeywords
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property extensions() As extensionsType
            Get
                ' Lazily creates an empty extensionsType, whose Any array stays Nothing until
                ' filled.
                If Me.pextensions Is Nothing Then
                    Me.pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property 'extensions

    End Class


    ''' <summary>
    ''' Binds the root element gpss in the gpss namespace. The class adds no members of its own, so
    ''' its content is whatever gpssType maps, and it is the type to give XmlSerializer for a whole
    ''' gpss document.
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlRootAttribute(ElementName:="gpss", Namespace:="http://www.belrifen.example/xsd/gpss/1/1", IsNullable:=False)> _
    Public Class gpss
        Inherits gpssType
    End Class
End Namespace
