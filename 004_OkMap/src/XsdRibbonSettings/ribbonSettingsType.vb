Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace XsdRibbonSettings
#Region "Metadata"

    ''' <summary>
    ''' Metadata di un documento XML (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
<XmlType("metadataType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class metadataType

        ''' <summary>
        ''' Fields like this are what XmlSerializer actually reads and writes. Because IsNullable is
        ''' False, a Nothing value is left out of the output instead of being written with xsi:nil.
        ''' </summary>
        <XmlElement(ElementName:="name", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pname As String
        ''' <summary>
        ''' XmlIgnore keeps the serializer from mapping this property as a second name element, so
        ''' the value appears only once, through the field above.
        ''' </summary>
        <XmlIgnore()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As String)
                Me.pname = Value
            End Set
        End Property


        ''' <summary>
        ''' A plain string element in the qualified namespace; an empty string is written as an
        ''' empty element, Nothing as no element.
        ''' </summary>
        <XmlElement(ElementName:="desc", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pdesc As String
        <XmlIgnore()> _
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal Value As String)
                Me.pdesc = Value
            End Set
        End Property


        ''' <summary>
        ''' Holds a personType whose own fields are serialized as child elements of author.
        ''' </summary>
        <XmlElement(ElementName:="author", Type:=GetType(personType), Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pauthor As personType
        <XmlIgnore()> _
        Public Property author() As personType
            Get
                ' Reading author never returns Nothing: a first read stores a new empty personType
                ' in the field. The serializer then writes an author element for it, even if
                ' nothing in it was filled.
                If pauthor Is Nothing Then
                    pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal Value As personType)
                Me.pauthor = Value
            End Set
        End Property


        <XmlElement(ElementName:="copyright", Type:=GetType(copyrightType), Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pcopyright As copyrightType
        <XmlIgnore()> _
        Public Property copyright() As copyrightType
            Get
                If pcopyright Is Nothing Then
                    pcopyright = New copyrightType
                End If
                Return Me.pcopyright
            End Get
            Set(ByVal Value As copyrightType)
                Me.pcopyright = Value
            End Set
        End Property


        ''' <summary>
        ''' Type ties entries to linkType. Each entry is written as a link element directly under
        ''' the metadata element, with no wrapping element.
        ''' </summary>
        <XmlElement(ElementName:="link", Type:=GetType(linkType), Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection
        <XmlIgnore()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                ' Callers can add links without creating the collection first; the first read
                ' supplies an empty one.
                If plinkCollection Is Nothing Then
                    plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal Value As linkTypeCollection)
                ' Assigning Nothing clears the links; the next read replaces it with a new empty
                ' collection.
                Me.plinkCollection = Value
            End Set
        End Property


        ''' <summary>
        ''' Starts at the construction time, but it is written only when ptimeSpecified is True. On
        ''' deserialization a missing time element leaves this construction time in place.
        ''' </summary>
        <XmlElement(ElementName:="time", DataType:="dateTime", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptime As DateTime = DateTime.Now
        <XmlIgnore()> _
        Public Property time() As DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal Value As DateTime)
                Me.ptime = Value
                ' Setting the property marks the value as present so it gets serialized. Writing
                ' ptime directly does not, and the element stays out of the output.
                Me.ptimeSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' XmlSerializer pairs a Boolean member named after another member plus Specified with that
        ''' member. When False, the time element is omitted; when a time element is read, the
        ''' serializer sets it to True.
        ''' </summary>
        <XmlIgnore(), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean


        ''' <summary>
        ''' A UTC view over the same stored value; no separate field exists, so time and timeUtc
        ''' always describe one instant.
        ''' </summary>
        <XmlIgnore()> _
        Public Property timeUtc() As DateTime
            Get
                ' Converts on each read. For example, at UTC+1 a stored 13:00 local reads back as
                ' 12:00 UTC. A value of unspecified kind is treated as local here.
                Return Me.ptime.ToUniversalTime
            End Get
            Set(ByVal Value As DateTime)
                ' Stores local time, so at UTC+1 assigning 12:00 UTC keeps 13:00. Like the time
                ' setter, it also flags the value for serialization.
                Me.ptime = Value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property


        ''' <summary>
        ''' A single free-text string; the code does not split or check it as a list.
        ''' </summary>
        <XmlElement(ElementName:="keywords", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pkeywords As String
        <XmlIgnore()> _
        Public Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal Value As String)
                Me.pkeywords = Value
            End Set
        End Property


        ''' <summary>
        ''' Wraps arbitrary extra XML under an extensions element.
        ''' </summary>
        <XmlElement(ElementName:="extensions", Type:=GetType(extensionsType), Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType
        <XmlIgnore()> _
        Public Property extensions() As extensionsType
            Get
                ' Lazy creation as for author, so reading extensions produces an extensions
                ' element on output.
                If pextensions Is Nothing Then
                    pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsType)
                Me.pextensions = Value
            End Set
        End Property

    End Class

#End Region

#Region "Complex Types"

    ''' <summary>
    ''' Estensioni (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
<XmlType("extensionsType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class extensionsType

        ''' <summary>
        ''' XmlAnyElement gathers every child element that has no mapped member, so unknown XML
        ''' inside extensions is kept and written back on a round trip. Nothing here means no
        ''' children.
        ''' </summary>
        <XmlAnyElement()> _
        Public Any() As System.Xml.XmlElement

    End Class


    ''' <summary>
    ''' Informazioni di copyright (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
<XmlType("copyrightType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class copyrightType

        <XmlAttribute(AttributeName:="author", DataType:="string"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pauthor As String
        <XmlIgnore()> _
        Public Property author() As String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal Value As String)
                Me.pauthor = Value
            End Set
        End Property


        ''' <summary>
        ''' The gYear schema type is kept as a plain string, so the text is written as given.
        ''' </summary>
        <XmlElement(ElementName:="year", DataType:="gYear", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pyear As String
        <XmlIgnore()> _
        Public Property year() As String
            Get
                Return Me.pyear
            End Get
            Set(ByVal Value As String)
                Me.pyear = Value
            End Set
        End Property


        ''' <summary>
        ''' Declared as anyURI but stored as a String, so it travels as text.
        ''' </summary>
        <XmlElement(ElementName:="license", DataType:="anyURI", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public plicense As String
        <XmlIgnore()> _
        Public Property license() As String
            Get
                Return Me.plicense
            End Get
            Set(ByVal Value As String)
                Me.plicense = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Un link (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
<XmlType("linkType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class linkType

        ''' <summary>
        ''' href is an attribute of link, while text and type below are child elements.
        ''' </summary>
        <XmlAttribute(AttributeName:="href", DataType:="anyURI"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public phref As String
        <XmlIgnore()> _
        Public Property href() As String
            Get
                Return Me.phref
            End Get
            Set(ByVal Value As String)
                Me.phref = Value
            End Set
        End Property


        ''' <summary>
        ''' The visible text for the link, written as a qualified child element.
        ''' </summary>
        <XmlElement(ElementName:="text", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptext As String
        <XmlIgnore()> _
        Public Property text() As String
            Get
                Return Me.ptext
            End Get
            Set(ByVal Value As String)
                Me.ptext = Value
            End Set
        End Property


        ''' <summary>
        ''' A child element named type, not an XML attribute, even though it describes the link.
        ''' </summary>
        <XmlElement(ElementName:="type", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public ptype As String
        <XmlIgnore()> _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set(ByVal Value As String)
                Me.ptype = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Email di una persona (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
<XmlType("emailType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class emailType

        ''' <summary>
        ''' The email is split into two attributes, id and domain, rather than stored as one address
        ''' string.
        ''' </summary>
        <XmlAttribute(AttributeName:="id", DataType:="string"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pid As String
        <XmlIgnore()> _
        Public Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal Value As String)
                Me.pid = Value
            End Set
        End Property


        ''' <summary>
        ''' Second half of the email, serialized as its own domain attribute.
        ''' </summary>
        <XmlAttribute(AttributeName:="domain", DataType:="string"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pdomain As String
        <XmlIgnore()> _
        Public Property domain() As String
            Get
                Return Me.pdomain
            End Get
            Set(ByVal Value As String)
                Me.pdomain = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Una persona (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
<XmlType("personType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
        EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class personType

        ''' <summary>
        ''' Same mapping as the name element in metadataType, but scoped to the person element.
        ''' </summary>
        <XmlElement(ElementName:="name", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pname As String
        <XmlIgnore()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As String)
                Me.pname = Value
            End Set
        End Property


        ''' <summary>
        ''' Type points the serializer at emailType, so the email's id and domain become attributes
        ''' of an email element.
        ''' </summary>
        <XmlElement(Type:=GetType(emailType), ElementName:="email", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pemail As emailType
        <XmlIgnore()> _
        Public Property email() As emailType
            Get
                ' Reading email always yields an object, and that object is then serialized as an
                ' email element, possibly with no attributes.
                If pemail Is Nothing Then
                    pemail = New emailType
                End If
                Return pemail
            End Get
            Set(ByVal Value As emailType)
                pemail = Value
            End Set
        End Property


        <XmlElement(Type:=GetType(linkType), ElementName:="link", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public plink As linkType
        <XmlIgnore()> _
        Public Property link() As linkType
            Get
                ' Same lazy creation as email: a first read creates an empty linkType that will be
                ' written as a link element.
                If plink Is Nothing Then
                    plink = New linkType
                End If
                Return plink
            End Get
            Set(ByVal Value As linkType)
                ' Assigning Nothing removes the link from output until the next read recreates it.
                plink = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Menu rapido del ribbon (XSD).
    ''' Classe pubblica, non tipizzata.
    ''' </summary>
    <Serializable()> _
   <XmlType("ribbonQuickMenuType", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
           EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
       Public Class ribbonQuickMenuType

        ''' <summary>
        ''' The only mapped member of ribbonQuickMenuType: a string element named quickMenu, omitted
        ''' when Nothing.
        ''' </summary>
        <XmlElement(ElementName:="quickMenu", DataType:="string", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pquickMenu As String
        ''' <summary>
        ''' XmlIgnore leaves the mapping to pquickMenu; the property only forwards reads and writes.
        ''' </summary>
        <XmlIgnore()> _
        Public Property quickMenu() As String
            Get
                Return Me.pquickMenu
            End Get
            Set(ByVal Value As String)
                Me.pquickMenu = Value
            End Set
        End Property

    End Class

#End Region

End Namespace
