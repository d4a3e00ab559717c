Imports System.ComponentModel
Imports XsdGpss

Namespace XsdGpxLoads
    ''' <summary>
    '''   Tipo Gestione lista di Import
    ''' </summary>
    <Serializable(), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Typed Add that stores obj and hands the same instance back, so a caller can add an entry
        ''' and keep filling it in. Nothing is accepted and stored like any other item. Declared
        ''' without Overloads, so it shadows the ArrayList Add members when the list is used through
        ''' this class.
        ''' </summary>
        Public Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function
        ''' <summary>
        ''' Creates a fresh linkType, appends it and returns it, so for example c.Add().text = "Map"
        ''' creates and fills a new entry in one step.
        ''' </summary>
        Public Function Add() As linkType
            Return Add(New linkType())
        End Function
        ''' <summary>
        ''' Insert takes positions 0 through Count, and later items shift up by one; any other index
        ''' makes ArrayList throw ArgumentOutOfRangeException.
        ''' </summary>
        Public Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub
        ''' <summary>
        ''' Removes only the first item equal to obj. linkType does not override Equals, so this is
        ''' reference equality, and an obj not in the list leaves it unchanged.
        ''' </summary>
        Public Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub
        ''' <summary>
        ''' Typed indexer over the ArrayList slots. DirectCast throws InvalidCastException if a slot
        ''' holds some other type, which can only get there through ArrayList members reached via a
        ''' base-typed reference. An index outside 0 to Count-1 throws ArgumentOutOfRangeException.
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As linkType
            Get
                Return DirectCast(MyBase.Item(index), linkType)
            End Get
            Set(ByVal value As linkType)
                MyBase.Item(index) = value
            End Set
        End Property


    End Class
    ''' <summary>
    ''' Same typed ArrayList pattern as linkTypeCollection, used for the gpxLoad entries of
    ''' gpxLoadsType; the same index ranges, Nothing handling and cast rule apply.
    ''' </summary>
    <Serializable(), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class gpxLoadTypeCollection
        Inherits System.Collections.ArrayList

        Public Function Add(ByVal obj As gpxLoadType) As gpxLoadType
            MyBase.Add(obj)
            Return obj
        End Function
        ''' <summary>
        ''' Appends and returns a new empty gpxLoadType, whose Boolean values all start False with
        ''' their Specified flags also False, so none of them is written until set.
        ''' </summary>
        Public Function Add() As gpxLoadType
            Return Add(New gpxLoadType())
        End Function
        Public Sub Insert(ByVal index As Integer, ByVal obj As gpxLoadType)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As gpxLoadType)
            MyBase.Remove(obj)
        End Sub
        ''' <summary>
        ''' DirectCast expects every slot to hold a gpxLoadType or Nothing; Nothing passes through
        ''' the cast and is returned as is.
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As gpxLoadType
            Get
                Return DirectCast(MyBase.Item(index), gpxLoadType)
            End Get
            Set(ByVal value As gpxLoadType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Tipo relativo alla decodifica XML di personType
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class personType
        '<!-- Defines the name of the person who created the .gpx file -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pname As String
        '<!-- Defines an email address for this trail -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(emailType), ElementName:="email", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pemail As emailType
        '<!-- Provides a link to a website with additional info about this load -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public plink As linkType

        ''' <summary>
        ''' name is a plain string; when left Nothing it is omitted on write.
        ''' </summary>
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
        Public Shadows Property email() As emailType
            Get
                ' Reading email creates an empty emailType if none exists, so afterwards an email
                ' element with no id or domain attributes will be written.
                If Me.pemail Is Nothing Then
                    Me.pemail = New emailType
                End If
                Return Me.pemail
            End Get
            Set(ByVal value As emailType)
                Me.pemail = value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property link() As linkType
            Get
                ' Lazy creation as for email. A person holds one link here, unlike metadataType,
                ' which keeps a collection of them.
                If Me.plink Is Nothing Then
                    Me.plink = New linkType
                End If
                Return Me.plink
            End Get
            Set(ByVal value As linkType)
                Me.plink = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' Tipo relativo alla decodifica XML di gpxLoadsType
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpxLoadsType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class gpxLoadsType
        '<!-- Indicates you are using version 1.1. -->
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pversion As String
        '<!-- Creator of the data. -->
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pcreator As String
        '<!-- GPX-level metadata (licensing info, etc.) -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType), ElementName:="metadata", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType

        ''' <summary>
        ''' Written as flat repeated gpxLoad elements, one per item, with no wrapper element; an
        ''' empty or Nothing collection writes none. Reading a document fills the collection in
        ''' document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(gpxLoadType), ElementName:="gpxLoad", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pgpxLoadCollection As gpxLoadTypeCollection
        '<!-- Extension example -->
        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        ''' <summary>
        ''' version and creator map to attributes on the element rather than child elements and are
        ''' written only when not Nothing; nothing here fills in a default version.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property version() As String
            Get
                Return Me.pversion
            End Get
            Set(ByVal value As String)
                Me.pversion = value
            End Set
        End Property 'pversion
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set(ByVal value As String)
                Me.pcreator = value
            End Set
        End Property 'pcreator
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property metadata() As metadataType
            Get
                ' Creates an empty metadataType on first read. Its ptime defaults to the moment of
                ' creation but is not written until time is assigned or ptimeSpecified is set.
                If Me.pmetadata Is Nothing Then
                    Me.pmetadata = New metadataType
                End If
                Return Me.pmetadata
            End Get
            Set(ByVal value As metadataType)
                Me.pmetadata = value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property gpxLoadCollection() As gpxLoadTypeCollection
            Get
                ' Lazy creation lets callers add entries straight away, for example
                ' gpxLoadCollection.Add().fileExtension = ext.
                If Me.pgpxLoadCollection Is Nothing Then
                    Me.pgpxLoadCollection = New gpxLoadTypeCollection
                End If
                Return Me.pgpxLoadCollection
            End Get
            Set(ByVal value As gpxLoadTypeCollection)
                Me.pgpxLoadCollection = value
            End Set
        End Property
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property extensions() As extensionsType
            Get
                ' Empty extensions on first read, as in metadataType; its Any array stays Nothing,
                ' so the element written is empty.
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
    ''' Tipo relativo alla decodifica XML di linkType
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class linkType
        '<!-- URL of hyperlink. -->
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public phref As String
        '<!-- Text of hyperlink. -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptext As String
        '<!-- Mime type of content (image/jpeg, text/plain, etc.). -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptype As String

        ''' <summary>
        ''' href is an attribute declared as anyURI but held as a plain String, so the property
        ''' performs no URI parsing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property href() As String
            Get
                Return Me.phref
            End Get
            Set(ByVal value As String)
                Me.phref = value
            End Set
        End Property 'phref
        ''' <summary>
        ''' text and type are plain pass-throughs to their fields; values left Nothing are omitted
        ''' on write.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property text() As String
            Get
                Return Me.ptext
            End Get
            Set(ByVal value As String)
                Me.ptext = value
            End Set
        End Property 'ptext
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal value As String)
                Me.ptype = value
            End Set
        End Property 'ptype
    End Class
    ''' <summary>
    ''' Tipo relativo alla decodifica XML di emailType
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class emailType
        '<!-- id half of email address (before the @). -->
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pid As String
        '<!-- domain half of email address (after the @). -->
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pdomain As String

        ''' <summary>
        ''' id and domain are stored apart and nothing in this class joins or checks them; combining
        ''' them with an @ into one address is left to whoever reads them.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal value As String)
                Me.pid = value
            End Set
        End Property 'pid
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property domain() As String
            Get
                Return Me.pdomain
            End Get
            Set(ByVal value As String)
                Me.pdomain = value
            End Set
        End Property 'pdomain
    End Class
    ''' <summary>
    ''' Tipo relativo alla decodifica XML di copyrightType
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class copyrightType
        '<!-- Copyright holder. -->
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pauthor As String
        '<!-- Year of copyright. -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pyear As String
        '<!-- Link to external file containing license text.-->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public plicense As String

        ''' <summary>
        ''' Here author is a plain attribute string, unlike metadataType.author, which is a
        ''' personType element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property author() As String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal value As String)
                Me.pauthor = value
            End Set
        End Property 'pauthor
        ''' <summary>
        ''' year is serialized with the gYear data type but held as text, so this class does no year
        ''' arithmetic or range check.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property year() As String
            Get
                Return Me.pyear
            End Get
            Set(ByVal value As String)
                Me.pyear = value
            End Set
        End Property 'pyear
        ''' <summary>
        ''' license is an anyURI element held as a String and returned exactly as stored.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property license() As String
            Get
                Return Me.plicense
            End Get
            Set(ByVal value As String)
                Me.plicense = value
            End Set
        End Property 'plicense
    End Class


    ''' <summary>
    ''' Tipo relativo alla decodifica XML di gpxLoadType
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpxLoadType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class gpxLoadType
        ''' <summary>
        ''' fileFormat and fileExtension are plain strings; this class only stores them and does no
        ''' matching of files against them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="fileFormat", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pfileFormat As String
        '<!-- fileExtanson that identify gpxLoad. -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="fileExtension", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pfileExtension As String
        '<!-- presenza tag waypoint -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="waypoints", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pwaypoints As Boolean
        ''' <summary>
        ''' Presence flag for waypoints, following the serializer's Specified convention: False
        ''' means the element is omitted on write, or was absent on read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public pwaypointsSpecified As Boolean

        '<!-- presenza tag route -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="routes", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1" _
        ), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public proutes As Boolean
        ''' <summary>
        ''' Presence flag for routes, set by the routes setter or by deserialization when the
        ''' element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public proutesSpecified As Boolean
        '<!-- presenza tag tracks -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="tracks", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1" _
        ), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptracks As Boolean
        ''' <summary>
        ''' Presence flag for tracks; assigning ptracks directly does not raise it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
            Public ptracksSpecified As Boolean
        '<!-- a command variable for use on waypoint -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="command", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pcommand As String
        '<!-- an unzip command if file need to be unzipped -->
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="unzipExtension", IsNullable:=false, Form:=Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public punzipExtension As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property fileFormat() As String
            Get
                Return Me.pfileFormat
            End Get
            Set(ByVal value As String)
                Me.pfileFormat = value
            End Set
        End Property 'pfileFormat
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property fileExtension() As String
            Get
                Return Me.pfileExtension
            End Get
            Set(ByVal value As String)
                Me.pfileExtension = value
            End Set
        End Property 'pfileExtension
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property waypoints() As Boolean
            Get
                Return Me.pwaypoints
            End Get
            Set(ByVal value As Boolean)
                Me.pwaypoints = value
                ' Setting through the property, even to False, marks the element present so it is
                ' written.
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
                ' Marks routes present for the next serialization.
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
                ' Marks tracks present; only clearing ptracksSpecified directly makes it absent
                ' again.
                Me.ptracksSpecified = True
            End Set
        End Property 'ptracks
        ''' <summary>
        ''' command is stored verbatim; no parsing or execution happens in this class.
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
        ''' <summary>
        ''' unzipExtension is a plain string; a Nothing value simply leaves the element out on
        ''' write.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Shadows Property unzipExtension() As String
            Get
                Return Me.punzipExtension
            End Get
            Set(ByVal value As String)
                Me.punzipExtension = value
            End Set
        End Property 'punzipExtension
    End Class
    ''' <summary>
    ''' Extensions
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", Namespace:="http://www.belrifen.example/xsd/gpxLoads/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class extensionsType
        '        <!-- You can add extension data in here. It shouldn't be necessary
        '        but can make things easier if you ever need to extend GPX. -->
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public [Any]() As System.Xml.XmlElement
    End Class

End Namespace
