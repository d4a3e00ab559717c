' Maps the metadata block of a gpxLoads XML document onto .NET objects for XmlSerializer, and
' declares gpxLoads as the root type handed to the serializer. Each XML item is bound to a public
' field that carries the serialization attributes. The property with the matching name is marked
' XmlIgnore so the value is not written twice, and callers work through these properties. The
' reference-typed properties create an empty child object on first read. The time setters raise
' the Specified flag, which decides whether the time element is written at all.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace XsdGpxLoads

#Enable Warning BC42301 ' Commento XML non valido: gli elementi <returns> devono essere preceduti dalla sintassi del codice sorgente.
#Enable Warning BC42301 ' Commento XML non valido: gli elementi <param> devono essere preceduti dalla sintassi del codice sorgente.

    ''' <summary>
    ''' Element names, their namespace and their XML data types come only from the attribute strings
    ''' on the fields below. Renaming a field or property leaves the XML unchanged, but editing an
    ''' attribute string changes it, and documents written with the old name would no longer map
    ''' onto the field.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Class metadataType

        <System.Xml.Serialization.XmlElementAttribute("name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute("desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute("author", Type:=GetType(personType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pauthor As personType

        <System.Xml.Serialization.XmlElementAttribute("copyright", Type:=GetType(copyrightType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pcopyright As copyrightType

        ''' <summary>
        ''' This uses XmlElement rather than XmlArray, so the list has no wrapper element. Each item
        ''' is written as its own link element directly under metadata, and on reading each link
        ''' element is appended to the list in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("link", Type:=GetType(linkType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' Date.Now is only the default given to a new object. It reaches the XML only once
        ''' ptimeSpecified is True, so a freshly created metadataType writes no time element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptime As Date = Date.Now

        ''' <summary>
        ''' XmlSerializer pairs a Boolean field named like a member plus Specified with that member.
        ''' While it is False the time element is skipped on write, and on read it is set True when
        ''' the element is present. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public ptimeSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
        Public pkeywords As String

        <System.Xml.Serialization.XmlElementAttribute("extensions", Type:=GetType(extensionsType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1"),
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
                ' On first access the getter creates and stores an empty personType, so callers
                ' can set nested values without a null check. Because of this, just reading author
                ' leaves a non-null field behind, and an author element is then written even if
                ' nothing in it was filled in.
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
                ' Only the property setters raise the flag. Assigning ptime directly leaves
                ' ptimeSpecified unchanged, so that value is not serialized unless the flag is
                ' already True.
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property timeUtc() As Date
            Get
                ' ToUniversalTime treats a Local or Unspecified Kind as local time. For example,
                ' on a machine at UTC+2 a stored 14:00 comes back as 12:00 UTC, while the stored
                ' value stays local.
                Return Me.ptime.ToUniversalTime()
            End Get
            Set(ByVal value As Date)
                ' The stored value is always converted to local time. On a UTC+2 machine, setting
                ' 12:00 with Kind Utc stores 14:00. ToLocalTime treats an Unspecified Kind as UTC
                ' and shifts it the same way.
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
    ''' XmlRoot gives the top element the name gpxLoads and fixes its namespace. All content comes
    ''' from gpxLoadsType, so this class only marks the entry point for reading and writing whole
    ''' documents.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.mapschemas.example/xsd/gpxLoads/1/1",
                                                IsNullable:=False,
                                                ElementName:="gpxLoads")>
    Public Class gpxLoads
        Inherits gpxLoadsType

    End Class

End Namespace
