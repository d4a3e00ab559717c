' Defines the object model that XmlSerializer reads and writes for a gpxSaves XML document. The
' root gpxSaves element holds version and creator attributes, optional metadata, any number of
' gpxSave entries and free-form extensions. Each gpxSave entry carries format and extension
' strings, Boolean switches for waypoints, routes and tracks, a command string and a zipFile
' string. Two ArrayList subclasses give typed access to the repeated gpxSave and link elements.
' Serialized data lives in attributed public fields, while the XmlIgnore properties in front of
' them create missing children on demand and set the Specified flags that decide whether optional
' Boolean and date elements are emitted.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace XsdGpxSaves

#Enable Warning BC42301 ' Commento XML non valido: gli elementi <returns> devono essere preceduti dalla sintassi del codice sorgente.
#Enable Warning BC42301 ' Commento XML non valido: gli elementi <param> devono essere preceduti dalla sintassi del codice sorgente.

    ''' <summary>
    ''' Items are stored as Object. The typed members below only add parameter types and a cast on
    ''' top of ArrayList, so the untyped base Add, Insert and indexer remain callable and can place
    ''' other objects in the list.
    ''' </summary>
    <System.SerializableAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class gpxSaveTypeCollection
        Inherits ArrayList

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns the same reference it was given. A caller can therefore add an entry and keep
        ''' working on that instance from the result of the call.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As gpxSaveType) As gpxSaveType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Creates a default gpxSaveType, appends it at the end and returns it, so the new entry is
        ''' already in the list while it is being filled in. Its Boolean switches start False and
        ''' their Specified flags start unset, so none of them is written until set through the
        ''' properties.
        ''' </summary>
        Public Overloads Function Add() As gpxSaveType
            Return Me.Add(New gpxSaveType)
        End Function

        ''' <summary>
        ''' index may run from 0 to Count inclusive; Count appends, and any other value makes
        ''' ArrayList throw ArgumentOutOfRangeException. Elements at and after index shift up by
        ''' one, so inserting at 1 into [A, B] gives [A, new, B].
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As gpxSaveType)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' ArrayList.Remove deletes the first element that Equals obj. gpxSaveType does not
        ''' override Equals, so this means the same instance, not an entry with equal contents. An
        ''' item that is not in the list is ignored without error.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As gpxSaveType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As gpxSaveType
            Get
                ' CType throws InvalidCastException if something other than a gpxSaveType was
                ' stored through the base ArrayList members. An index outside 0 to Count-1 throws
                ' ArgumentOutOfRangeException.
                Return CType(MyBase.Item(index), gpxSaveType)
            End Get
            Set(ByVal Value As gpxSaveType)
                ' Replaces the element in place without changing Count, so it cannot be used to
                ' append.
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same shape as gpxSaveTypeCollection but holds linkType items, and serves as the list
    ''' type behind metadataType.linkCollection.
    ''' </summary>
    <System.SerializableAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class linkTypeCollection
        Inherits ArrayList

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' The new linkType has href, text and type all Nothing. Each of them is omitted on write
        ''' until it is given a value.
        ''' </summary>
        Public Overloads Function Add() As linkType
            Return Me.Add(New linkType)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Matches by instance, like the gpxSave list, because linkType does not override Equals.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal Value As linkType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a person by a name, a single email element and a single link element. Each of
    ''' these children appears at most once here, unlike the repeated link list in metadataType.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class personType

        <System.Xml.Serialization.XmlElementAttribute("name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pname As String

        ''' <summary>
        ''' email is a complex element whose id and domain are written as attributes on that
        ''' element, not as text content.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("email", Type:=GetType(emailType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pemail As emailType

        <System.Xml.Serialization.XmlElementAttribute("link", Type:=GetType(linkType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plink As linkType

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property email() As emailType
            Get
                ' A Nothing email is omitted from the XML. After this getter has run, the field
                ' holds an empty emailType, which is written as an email element with no
                ' attributes.
                If (Me.pemail Is Nothing) Then
                    Me.pemail = New emailType
                End If
                Return Me.pemail
            End Get
            Set(ByVal value As emailType)
                Me.pemail = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property link() As linkType
            Get
                ' As with email, reading link leaves an empty linkType behind, and it is then
                ' written as a bare link element.
                If (Me.plink Is Nothing) Then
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
    ''' href is written as an XML attribute of the link element, while text and type are child
    ''' elements. The anyURI data type only labels the schema type, and the value is kept as a plain
    ''' String in this class.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class linkType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public phref As String

        <System.Xml.Serialization.XmlElementAttribute("text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptext As String

        <System.Xml.Serialization.XmlElementAttribute("type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptype As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property href() As String
            Get
                Return Me.phref
            End Get
            Set(ByVal value As String)
                Me.phref = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property text() As String
            Get
                Return Me.ptext
            End Get
            Set(ByVal value As String)
                Me.ptext = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal value As String)
                Me.ptype = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds an address split into two attributes, id and domain. Nothing in this class joins or
    ''' checks them.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class emailType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pid As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdomain As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal value As String)
                Me.pid = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property domain() As String
            Get
                Return Me.pdomain
            End Get
            Set(ByVal value As String)
                Me.pdomain = value
            End Set
        End Property

    End Class

    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpxSaveType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class gpxSaveType

        <System.Xml.Serialization.XmlElementAttribute("fileFormat", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfileFormat As String

        ''' <summary>
        ''' XmlElement is the same attribute class as XmlElementAttribute, since VB accepts the name
        ''' without the suffix. Fields marked either way map identically.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("fileExtension", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfileExtension As String

        <System.Xml.Serialization.XmlElement("fileExtensionWpt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfileExtensionWpt As String

        <System.Xml.Serialization.XmlElement("fileExtensionRte", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfileExtensionRte As String

        <System.Xml.Serialization.XmlElement("fileExtensionTrk", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pfileExtensionTrk As String

        ''' <summary>
        ''' With DataType boolean the serializer writes lowercase true or false. On read it accepts
        ''' the XML Schema boolean forms, including 1 and 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("waypoints", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pwaypoints As Boolean

        ''' <summary>
        ''' A Boolean field defaults to False, so without this flag an unset switch could not be
        ''' told apart from an explicit False. While pwaypointsSpecified is False no waypoints
        ''' element is written, even if pwaypoints is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pwaypointsSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("routes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public proutes As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public proutesSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("tracks", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptracks As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptracksSpecified As Boolean

        <System.Xml.Serialization.XmlElement("command", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcommand As String

        <System.Xml.Serialization.XmlElement("zipFile", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pzipFile As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property fileFormat() As String
            Get
                Return Me.pfileFormat
            End Get
            Set(ByVal value As String)
                Me.pfileFormat = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property fileExtension() As String
            Get
                Return Me.pfileExtension
            End Get
            Set(ByVal value As String)
                Me.pfileExtension = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property fileExtensionWpt() As String
            Get
                Return Me.pfileExtensionWpt
            End Get
            Set(ByVal value As String)
                Me.pfileExtensionWpt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property fileExtensionRte() As String
            Get
                Return Me.pfileExtensionRte
            End Get
            Set(ByVal value As String)
                Me.pfileExtensionRte = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property fileExtensionTrk() As String
            Get
                Return Me.pfileExtensionTrk
            End Get
            Set(ByVal value As String)
                Me.pfileExtensionTrk = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property waypoints() As Boolean
            Get
                Return Me.pwaypoints
            End Get
            Set(ByVal value As Boolean)
                Me.pwaypoints = value
                ' Setting waypoints to False sets pwaypoints False and the flag True, so the
                ' output contains a waypoints element with the value false. An entry never
                ' assigned writes no element. Reading back a document without that element leaves
                ' the flag False, and the getter returns False.
                Me.pwaypointsSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property routes() As Boolean
            Get
                Return Me.proutes
            End Get
            Set(ByVal value As Boolean)
                Me.proutes = value
                ' Same pairing as waypoints: only this setter makes routes appear in the output.
                Me.proutesSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property tracks() As Boolean
            Get
                Return Me.ptracks
            End Get
            Set(ByVal value As Boolean)
                Me.ptracks = value
                ' Same pairing again: assigning ptracks directly without raising ptracksSpecified
                ' keeps tracks out of the XML.
                Me.ptracksSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property command() As String
            Get
                Return Me.pcommand
            End Get
            Set(ByVal value As String)
                Me.pcommand = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property zipFile() As String
            Get
                Return Me.pzipFile
            End Get
            Set(ByVal value As String)
                Me.pzipFile = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Content type of the root element: version and creator become attributes, followed by the
    ''' metadata, gpxSave and extensions child elements.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpxSavesType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class gpxSavesType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pversion As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcreator As String

        <System.Xml.Serialization.XmlElementAttribute("metadata", Type:=GetType(metadataType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pmetadata As metadataType

        ''' <summary>
        ''' There is no wrapper element: each entry becomes a gpxSave child of the root. An empty
        ''' list and a Nothing field both produce no gpxSave elements, and the property getter
        ''' returns an empty collection in either case.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("gpxSave", Type:=GetType(gpxSaveType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pgpxSaveCollection As gpxSaveTypeCollection

        <System.Xml.Serialization.XmlElementAttribute("extensions", Type:=GetType(extensionsType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set(ByVal value As String)
                Me.pversion = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set(ByVal value As String)
                Me.pcreator = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property metadata() As metadataType
            Get
                ' Reading metadata creates a metadataType whose ptime already holds the
                ' construction time but whose ptimeSpecified is False. Untouched, it is written as
                ' an empty metadata element with no time.
                If (Me.pmetadata Is Nothing) Then
                    Me.pmetadata = New metadataType
                End If
                Return Me.pmetadata
            End Get
            Set(ByVal value As metadataType)
                Me.pmetadata = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property gpxSaveCollection() As gpxSaveTypeCollection
            Get
                ' Creating the list on demand lets callers use gpxSaveCollection.Add() directly.
                ' The setter swaps in a whole list reference, and any earlier list is no longer
                ' reached through this object.
                If (Me.pgpxSaveCollection Is Nothing) Then
                    Me.pgpxSaveCollection = New gpxSaveTypeCollection
                End If
                Return Me.pgpxSaveCollection
            End Get
            Set(ByVal value As gpxSaveTypeCollection)
                Me.pgpxSaveCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property extensions() As extensionsType
            Get
                ' Reading extensions makes an empty extensionsType whose Any array is Nothing,
                ' which is written as an empty extensions element.
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property

    End Class

    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class copyrightType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pauthor As String

        ''' <summary>
        ''' The year is kept as a String with the gYear data type, so this class performs no numeric
        ''' conversion and accepts any text assigned to it.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("year", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pyear As String

        <System.Xml.Serialization.XmlElement("license", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plicense As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property author() As String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal value As String)
                Me.pauthor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property year() As String
            Get
                Return Me.pyear
            End Get
            Set(ByVal value As String)
                Me.pyear = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property license() As String
            Get
                Return Me.plicense
            End Get
            Set(ByVal value As String)
                Me.plicense = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XmlAnyElement collects every child element of extensions that no other member binds into
    ''' Any, and writes those elements back as they are. Unknown content under extensions therefore
    ''' survives a read and write. Any stays Nothing when there is none.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class extensionsType

        <System.Xml.Serialization.XmlAnyElementAttribute()>
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' Has the same members as the gpxLoads metadataType but is bound to the gpxSaves namespace.
    ''' Element names match between the two, but the namespaces differ, so XML written through one
    ''' does not map onto the other.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class metadataType

        <System.Xml.Serialization.XmlElementAttribute("name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute("desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute("author", Type:=GetType(personType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pauthor As personType

        <System.Xml.Serialization.XmlElementAttribute("copyright", Type:=GetType(copyrightType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcopyright As copyrightType

        <System.Xml.Serialization.XmlElementAttribute("link", Type:=GetType(linkType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' The field is initialized when the object is constructed, so the default records creation
        ''' time, not save time. It is written only after time or timeUtc has been set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptime As Date = Date.Now

        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptimeSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pkeywords As String

        <System.Xml.Serialization.XmlElementAttribute("extensions", Type:=GetType(extensionsType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                Me.pdesc = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property author() As personType
            Get
                ' Lazily created so callers can set author.name straight away. Once created, the
                ' author element is emitted even if it stays empty.
                If (Me.pauthor Is Nothing) Then
                    Me.pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal value As personType)
                Me.pauthor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property copyright() As copyrightType
            Get
                If (Me.pcopyright Is Nothing) Then
                    Me.pcopyright = New copyrightType
                End If
                Return Me.pcopyright
            End Get
            Set(ByVal value As copyrightType)
                Me.pcopyright = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property linkCollection() As linkTypeCollection
            Get
                ' Returns the same list instance on every later call, so items added through it
                ' stay attached to this metadata object.
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                Me.plinkCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property time() As Date
            Get
                Return Me.ptime
            End Get
            Set(ByVal value As Date)
                Me.ptime = value
                ' The flag is never cleared here. Once time has been set, there is no property
                ' that removes the element again; that requires writing ptimeSpecified directly.
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property timeUtc() As Date
            Get
                ' On a machine at UTC-5, a stored local 07:00 returns 12:00 UTC. The conversion
                ' happens on every read and the field is left unchanged.
                Return Me.ptime.ToUniversalTime()
            End Get
            Set(ByVal value As Date)
                ' On a UTC-5 machine, assigning 12:00 UTC stores 07:00 local. Round-tripping
                ' through timeUtc therefore returns the original instant, but time returns the
                ' local clock value.
                Me.ptime = value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal value As String)
                Me.pkeywords = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    ' Repeated reads return the same extensionsType, so elements placed in its Any
                    ' array are written under this metadata's extensions element.
                    Me.pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XmlRoot names the top element gpxSaves in the gpxSaves namespace, with IsNullable False so a
    ''' missing root is not written as a nil element. This is the type handed to XmlSerializer for
    ''' whole documents. All members are inherited from gpxSavesType.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.mapschemas.example/xsd/gpxSaves/1/1",
                                                IsNullable:=False,
                                                ElementName:="gpxSaves")>
    Public Class gpxSaves
        Inherits gpxSavesType

    End Class

End Namespace
