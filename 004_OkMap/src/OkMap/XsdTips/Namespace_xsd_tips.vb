Option Strict On
Option Explicit On
Option Infer Off

Imports System.Xml.Serialization

Namespace OkMap.XsdTips

    ''' <summary>Informazioni estese necessarie agli applicativi.</summary>
    ''' <remarks>Attenzione, questo tipo va proposto all'OGC</remarks>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlType(TypeName:="extensionsType", Namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class extensionsType

        ''' <summary>Collezione di elementi qualsiasi.</summary>
        <System.Xml.Serialization.XmlAnyElementAttribute>
        Public Any As System.Xml.XmlElement()

    End Class


    ''' <summary>Informazioni sul contenuto del file.</summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlType(TypeName:="metadataType", Namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class metadataType

        ''' <summary>A name for this metadata. Typically, GPS receivers display this name when the file has been selected for display. If the device can accommodate several files, <name> should be used for each file to identify the name of that file.</summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pname As String

        ''' <summary>A description of the contents of the file.</summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pdesc As String

        ''' <summary>The person or organization who created the GPX file.</summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(personType), ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pauthor As personType

        ''' <summary>This element identifies the copyright holder of the GPX file, and optionally provides a link to a license text</summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcopyright As copyrightType

        ''' <summary>URLs associated with the location in the file. link is used to provide further information about the given feature.</summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plinkCollection As linkTypeCollection

        ''' <summary>The creation date of the file.</summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptime As Date

        ''' <summary>
        ''' XmlSerializer writes the time element only while this is True, and sets it True when
        ''' reading a file that contains one. Assigning time or timeUtc turns it on. Nothing here
        ''' turns it back off.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeSpecified As Boolean

        ''' <summary>Keywords associated with the file. Search engines or databases can use this information when classifying the file.</summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pkeywords As String

        ''' <summary>Informazioni estese necessarie agli applicativi.</summary>
        ''' <remarks>Attenzione, questo tipo va proposto all'OGC</remarks>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, namespace:="http://www.geosoftware.example/xsd/tips/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

        ''' <summary>A name for this metadata. Typically, GPS receivers display this name when the file has been selected for display. If the device can accommodate several files, <name> should be used for each file to identify the name of that file.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property name As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        ''' <summary>A description of the contents of the file.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property desc As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                Me.pdesc = value
            End Set
        End Property

        ''' <summary>The person or organization who created the GPX file.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property author As personType
            Get
                ' Reading author creates an empty personType. After any read the field is no
                ' longer Nothing, so the serializer stops skipping the author element.
                If (pauthor Is Nothing) Then
                    pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal value As personType)
                Me.pauthor = value
            End Set
        End Property

        ''' <summary>This element identifies the copyright holder of the GPX file, and optionally provides a link to a license text</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property copyright As copyrightType
            Get
                If (pcopyright Is Nothing) Then
                    pcopyright = New copyrightType
                End If
                Return Me.pcopyright
            End Get
            Set(ByVal value As copyrightType)
                Me.pcopyright = value
            End Set
        End Property

        ''' <summary>URLs associated with the location in the file. link is used to provide further information about the given feature.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property linkCollection As linkTypeCollection
            Get
                ' A read alone leaves an empty collection in place of Nothing, so code that tests
                ' plinkCollection for Nothing sees it as present.
                If (plinkCollection Is Nothing) Then
                    plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                Me.plinkCollection = value
            End Set
        End Property

        ''' <summary>The creation date of the file.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property time As Date
            Get
                Return Me.ptime
            End Get
            Set(ByVal value As Date)
                Me.ptime = value
                ' Without this the date stays in memory but is left out when serializing.
                Me.ptimeSpecified = True
            End Set
        End Property

        ''' <summary>The creation date of the file.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeUtc As Date
            Get
                ' With ptime at 10:00 of Kind Local and a +02:00 offset, this returns 08:00 UTC. A
                ' ptime of Kind Unspecified is also treated as local.
                Return Me.ptime.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                ' The value is stored as local time, so time and timeUtc describe the same
                ' instant. A value of Kind Unspecified is taken as UTC: 08:00 becomes 10:00 at
                ' +02:00.
                Me.ptime = value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property

        ''' <summary>Keywords associated with the file. Search engines or databases can use this information when classifying the file.</summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property keywords As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal value As String)
                Me.pkeywords = value
            End Set
        End Property

        ''' <summary>Informazioni estese necessarie agli applicativi.</summary>
        ''' <remarks>Attenzione, questo tipo va proposto all'OGC</remarks>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions As extensionsType
            Get
                ' The same lazy creation as author: after a read, the extensions element is
                ' written even with no Any elements.
                If (pextensions Is Nothing) Then
                    pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property

        ''' <summary>
        ''' The constructor presets the current local time but leaves ptimeSpecified False. That
        ''' default is therefore not serialized unless time or timeUtc is assigned.
        ''' </summary>
        Public Sub New()
            Me.ptime = DateTime.Now()
        End Sub

    End Class


    Public Module Declarations
        ''' <summary>
        ''' The XmlType and XmlElement attributes above repeat this URI as a literal. Changing it
        ''' here alone does not change the namespace of serialized elements.
        ''' </summary>
        Public Const SchemaVersion As String = "http://www.geosoftware.example/xsd/tips/1/1"
    End Module

End Namespace
