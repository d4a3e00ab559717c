Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace XsdMapsServers
    ''' <summary>
    '''Container di Oggetto <see cref="XsdMapsServers.linkType"/>
    ''' </summary>
    <Serializable()> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Aggiunge un oggetto link
        ''' </summary>
        ''' <param name="Obj">Oggetto da aggiungere</param>
        ''' <returns>Oggetto aggiunto</returns>
        Public Overloads Function Add(ByVal Obj As linkType) As linkType
            ' XmlSerializer treats this ArrayList subclass as a collection of linkType because the
            ' default Item indexer is typed linkType. It fills the collection while reading
            ' through this single-argument Add of that type. Only linkType instances may be
            ' stored: the base Add(Object) is still callable, and any other object makes the typed
            ' indexer throw InvalidCastException.
            MyBase.Add(Obj)
            ' Returning the argument lets a caller add an item and go on setting its fields in the
            ' same expression.
            Return Obj
        End Function

        ''' <summary>
        ''' Crea e aggiunge un oggetto link
        ''' </summary>
        ''' <returns>Oggetto aggiunto</returns>
        Public Overloads Function Add() As linkType
            ' The new link has every field Nothing, so until it is filled in it is written as an
            ' empty link element.
            Return Me.Add(New linkType)
        End Function
        Public Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            ' The index may run from 0 to Count inclusive; outside that range ArrayList throws
            ' ArgumentOutOfRangeException.
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As linkType)
            ' Matching uses Equals, which linkType leaves as reference identity, so only the first
            ' occurrence of that very instance is removed. An instance that is not in the list is
            ' ignored without error.
            MyBase.Remove(obj)
        End Sub
        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                ' The index must be from 0 to Count - 1, or ArrayList throws
                ' ArgumentOutOfRangeException.
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal value As linkType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    ''' <summary>
    '''Container di Oggetto <see cref="XsdMapsServers.mapsServerType"/>
    ''' </summary>
    <Serializable()> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class mapsServerTypeCollection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Aggiunge un oggetto mapsServer
        ''' </summary>
        ''' <param name="Obj">Oggetto da aggiungere</param>
        ''' <returns>Oggetto aggiunto</returns>
        Public Overloads Function Add(ByVal Obj As mapsServerType) As mapsServerType
            ' The same rules as linkTypeCollection apply here to mapsServerType. The typed indexer
            ' and this Add are what let XmlSerializer read the repeated mapsServer elements into
            ' the list.
            MyBase.Add(Obj)
            Return Obj
        End Function

        ''' <summary>
        ''' Crea e aggiunge un oggetto mapsServer
        ''' </summary>
        ''' <returns>Oggetto aggiunto</returns>
        Public Overloads Function Add() As mapsServerType
            Return Me.Add(New mapsServerType)
        End Function
        Public Sub Insert(ByVal index As Integer, ByVal obj As mapsServerType)
            MyBase.Insert(index, obj)
        End Sub
        Public Sub Remove(ByVal obj As mapsServerType)
            MyBase.Remove(obj)
        End Sub
        Default Public Overloads Property Item(ByVal index As Integer) As mapsServerType
            Get
                Return CType(MyBase.Item(index), mapsServerType)
            End Get
            Set(ByVal value As mapsServerType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;mapsServers&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="mapsServersType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class mapsServersType
        ''' <summary>
        ''' XmlSerializer reads and writes these public fields. The matching properties below are
        ''' XmlIgnore, so each value goes out once. EditorBrowsable only hides the fields from
        ''' IntelliSense. Attributes are written without a namespace, and a Nothing string leaves
        ''' the attribute out.
        ''' </summary>
        <XmlAttribute(AttributeName:="version", DataType:="string")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pversion As String
        <XmlAttribute(AttributeName:="creator", DataType:="string")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcreator As String
        ''' <summary>
        ''' With IsNullable False, a Nothing field leaves the element out instead of writing
        ''' xsi:nil.
        ''' </summary>
        <XmlElement(Type:=GetType(metadataType), ElementName:="metadata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType
        ''' <summary>
        ''' XmlElement on a collection writes each server as a repeated mapsServer sibling with no
        ''' wrapping element. An empty collection writes nothing.
        ''' </summary>
        <XmlElement(Type:=GetType(mapsServerType), ElementName:="mapsServer", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pmapsServerCollection As mapsServerTypeCollection
        ''' <summary>
        ''' Child elements of extensions are caught by the XmlAnyElement array and written back as
        ''' they were read. This class does not interpret them.
        ''' </summary>
        <XmlElement(Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType
        ''' <summary>
        '''/// version predefinito della tag mapsServers 
        ''' </summary>
        <XmlIgnore()> _
        Public Property version() As String
            Get
                Return pversion
            End Get
            Set(ByVal value As String)
                pversion = value
            End Set
        End Property
        ''' <summary>
        '''/// varchar di max 128 caratteri contenente la stringa identificativa dell'applicazione che genera il file
        ''' </summary>
        <XmlIgnore()> _
        Public Property creator() As String
            Get
                Return pcreator
            End Get
            Set(ByVal value As String)
                pcreator = value
            End Set
        End Property
        ''' <summary>
        '''/// tag metadata definita da un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property metadata() As metadataType
            Get
                ' Reading this getter creates the object, so afterwards an empty metadata element
                ' is written even if nothing was set. Test pmetadata for Nothing to check presence
                ' without creating it.
                If Me.pmetadata Is Nothing Then Me.pmetadata = New metadataType
                Return pmetadata
            End Get
            Set(ByVal value As metadataType)
                pmetadata = value
            End Set
        End Property
        ''' <summary>
        '''/// ripetizione della tag mapsServer definita da un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property mapsServerCollection() As mapsServerTypeCollection
            Get
                ' Reading this creates an empty collection. An empty collection still writes no
                ' mapsServer elements.
                If Me.pmapsServerCollection Is Nothing Then Me.pmapsServerCollection = New mapsServerTypeCollection
                Return pmapsServerCollection
            End Get
            Set(ByVal value As mapsServerTypeCollection)
                pmapsServerCollection = value
            End Set
        End Property
        ''' <summary>
        '''/// tag extensions definita mediante un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property extensions() As extensionsType
            Get
                ' Reading this creates the object, and from then on an empty extensions element is
                ' written.
                If Me.pextensions Is Nothing Then Me.pextensions = New extensionsType
                Return pextensions
            End Get
            Set(ByVal value As extensionsType)
                pextensions = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;metadata&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="metadataType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class metadataType
        <XmlElement(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pname As String
        <XmlElement(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pdesc As String
        <XmlElement(Type:=GetType(personType), ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pauthor As personType
        <XmlElement(Type:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pcopyright As copyrightType
        <XmlElement(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection
        ''' <summary>
        ''' XmlSerializer pairs a member X with a Boolean member XSpecified by name, so time is
        ''' written only when ptimeSpecified is True. When reading, the flag is set True if the
        ''' element is present.
        ''' </summary>
        <XmlElement(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptime As DateTime
        ''' <summary>
        ''' Assigning ptime directly leaves this False, and the time is then dropped on save. The
        ''' time and timeUtc setters both set it.
        ''' </summary>
        <XmlIgnore()> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean
        <XmlElement(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pkeywords As String
        <XmlElement(Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType
        ''' <summary>
        '''/// varchar di max 128 caratteri la cui interpretazione dipende dall'idApplicazione. In OKMAP il nome serve per identificare univocamente la definizione interna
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
        '''/// testo libero di max 1024 caratteri
        ''' </summary>
        <XmlIgnore()> _
        Public Property desc() As String
            Get
                Return pdesc
            End Get
            Set(ByVal value As String)
                pdesc = value
            End Set
        End Property
        ''' <summary>
        '''/// eventuale tag author definita da un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property author() As personType
            Get
                If Me.pauthor Is Nothing Then Me.pauthor = New personType
                Return pauthor
            End Get
            Set(ByVal value As personType)
                pauthor = value
            End Set
        End Property
        ''' <summary>
        '''/// tag copyright definita da un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property copyright() As copyrightType
            Get
                If Me.pcopyright Is Nothing Then Me.pcopyright = New copyrightType
                Return pcopyright
            End Get
            Set(ByVal value As copyrightType)
                pcopyright = value
            End Set
        End Property
        ''' <summary>
        '''/// ripetizione della tag link definita mediante un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                If Me.plinkCollection Is Nothing Then Me.plinkCollection = New linkTypeCollection
                Return plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                plinkCollection = value
            End Set
        End Property
        ''' <summary>
        '''/// timestamp della data/ora di generazione
        ''' </summary>
        <XmlIgnore()> _
        Public Property time() As DateTime
            Get
                Return ptime
            End Get
            Set(ByVal value As DateTime)
                ptime = value
                ptimeSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// timestamp GMT+0 Utc
        ''' </summary>
        <XmlIgnore()> _
        Public Property timeUtc() As DateTime
            Get
                ' A local ptime of 11:00 in a UTC+1 zone returns 10:00. A value of Kind
                ' Unspecified is treated as local when converting.
                Return ptime.ToUniversalTime
            End Get

            Set(ByVal Value As DateTime)
                ' The value is stored as local time: 10:00 of Kind Utc becomes 11:00 in a UTC+1
                ' zone. A value of Kind Local is kept as it is, and one of Kind Unspecified is
                ' treated as UTC.
                ptime = Value.ToLocalTime
                ptimeSpecified = True
            End Set
        End Property
        ''' <summary>
        '''/// testo libero di max 1024 caratteri. Qualora occorra specificare più termini, si dovranno separare mediante una virgola e fra vergole, senza utilizzare spazi
        ''' </summary>
        <XmlIgnore()> _
        Public Property keywords() As String
            Get
                Return pkeywords
            End Get
            Set(ByVal value As String)
                pkeywords = value
            End Set
        End Property
        ''' <summary>
        '''/// tag extensions definita mediante un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property extensions() As extensionsType
            Get
                If Me.pextensions Is Nothing Then Me.pextensions = New extensionsType
                Return pextensions
            End Get
            Set(ByVal value As extensionsType)
                pextensions = value
            End Set
        End Property
        Sub New()
            ' The time defaults to the moment of construction but ptimeSpecified stays False, so a
            ' new object writes no time element. When a file has no time element, ptime keeps the
            ' moment the object was created while loading.
            ptime = Date.Now
        End Sub
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;extensions&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="extensionsType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class extensionsType
        ''' <summary>
        '''/// accetta qualsiasi estensione definita mediante estensioni del tag mapsServer in un namespace differente da http://www.okmap.it/xsd/mapsServers/1/1, purché valida
        ''' </summary>
        <XmlAnyElement()> _
        Public Any As System.Xml.XmlElement()
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;copyright&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="copyrightType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class copyrightType
        <XmlAttribute(AttributeName:="author", DataType:="string")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pauthor As String
        <XmlElement(ElementName:="year", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pyear As String
        <XmlElement(ElementName:="license", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public plicense As String
        ''' <summary>
        '''/// attributo per varchar di max 50 caratteri contenente il nome o l'identificativo dell'autore o della compagnia
        ''' </summary>
        <XmlIgnore()> _
        Public Property author() As String
            Get
                Return pauthor
            End Get
            Set(ByVal value As String)
                pauthor = value
            End Set
        End Property
        ''' <summary>
        '''/// anno di copyright con 4 digit
        ''' </summary>
        <XmlIgnore()> _
        Public Property year() As String
            Get
                Return pyear
            End Get
            Set(ByVal value As String)
                pyear = value
            End Set
        End Property
        ''' <summary>
        '''/// tag anyURI che include il puntamento al link della licenza che disciplina l'uso della risorsa
        ''' </summary>
        <XmlIgnore()> _
        Public Property license() As String
            Get
                Return plicense
            End Get
            Set(ByVal value As String)
                plicense = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;link&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="linkType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class linkType
        ''' <summary>
        ''' href is an attribute of link, while text and type are child elements. A link with all
        ''' three Nothing writes as an empty element.
        ''' </summary>
        <XmlAttribute(AttributeName:="href", DataType:="anyURI")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public phref As String
        <XmlElement(ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptext As String
        <XmlElement(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public ptype As String
        ''' <summary>
        '''/// anyURI contenente l'Uniform Resource Identifier della pagina di cui va ricercato il contenuto
        ''' </summary>
        <XmlIgnore()> _
        Public Property href() As String
            Get
                Return phref
            End Get
            Set(ByVal value As String)
                phref = value
            End Set
        End Property
        ''' <summary>
        '''/// varchar di max 128 caratteri contenente un testo in linguaggio naturale esplicativo della risorsa puntata
        ''' </summary>
        <XmlIgnore()> _
        Public Property text() As String
            Get
                Return ptext
            End Get
            Set(ByVal value As String)
                ptext = value
            End Set
        End Property
        ''' <summary>
        '''/// varchar di max 128 caratteri utilizzato per specificare il MIME TYPE della risorsa puntata
        ''' </summary>
        <XmlIgnore()> _
        Public Property [type]() As String
            Get
                Return ptype
            End Get
            Set(ByVal value As String)
                ptype = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;email&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="emailType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class emailType
        ''' <summary>
        ''' An address is kept split into two attributes, id before the @ and domain after it.
        ''' Nothing here joins the parts or checks them.
        ''' </summary>
        <XmlAttribute(AttributeName:="id", DataType:="string")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pid As String
        <XmlAttribute(AttributeName:="domain", DataType:="string")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pdomain As String
        ''' <summary>
        '''/// varchar di max 64 caratteri contenente l'ID dell'email (prima della @)
        ''' </summary>
        <XmlIgnore()> _
        Public Property id() As String
            Get
                Return pid
            End Get
            Set(ByVal value As String)
                pid = value
            End Set
        End Property
        ''' <summary>
        '''/// varchar di max 255 caratteri contenente il dominio dell'email che succede alla @
        ''' </summary>
        <XmlIgnore()> _
        Public Property domain() As String
            Get
                Return pdomain
            End Get
            Set(ByVal value As String)
                pdomain = value
            End Set
        End Property
    End Class
    ''' <summary>
    '''Definizione del tipo complesso &lt;person&gt;
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="personType", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Class personType
        <XmlElement(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pname As String
        <XmlElement(Type:=GetType(emailType), ElementName:="email", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public pemail As emailType
        <XmlElement(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/mapsServers/1/1")> _
        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Public plink As linkType
        ''' <summary>
        '''/// tag name varchar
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
        '''/// tag email definita mediante un tipo complesso
        ''' </summary>
        <XmlIgnore()> _
        Public Property email() As emailType
            Get
                ' Reading email or link creates the object, and from then on it is written as an
                ' empty element. Test pemail or plink for Nothing to check presence.
                If Me.pemail Is Nothing Then Me.pemail = New emailType
                Return pemail
            End Get
            Set(ByVal value As emailType)
                pemail = value
            End Set
        End Property
        ''' <summary>
        '''/// tag link definita mediante un tipo complesso che include gli attributi di linking per collegamenti incrociati
        ''' </summary>
        <XmlIgnore()> _
        Public Property link() As linkType
            Get
                If Me.plink Is Nothing Then Me.plink = New linkType
                Return plink
            End Get
            Set(ByVal value As linkType)
                plink = value
            End Set
        End Property
    End Class
End Namespace
