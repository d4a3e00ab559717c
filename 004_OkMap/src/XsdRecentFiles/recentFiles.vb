Option Explicit On
Option Strict On

Imports Cartography.XsdTypes

Namespace XsdRecentFiles
''' <summary>
''' Maps a link: href becomes an XML attribute, while text and type become child elements qualified
''' with the namespace. Because IsNullable is False, a field holding Nothing is left out of the
''' output.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="linkType", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class linkType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public phref As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptext As String
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptype As String

    ''' <summary>
    ''' Marked XmlIgnore because the serializer already writes phref. Without it, the value would
    ''' also appear as an extra href element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property href() As String
        Get
            Return phref
        End Get
        Set(ByVal value As String)
            phref = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property text() As String
        Get
            Return ptext
        End Get
        Set(ByVal value As String)
            ptext = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property type() As String
        Get
            Return ptype
        End Get
        Set(ByVal value As String)
            ptype = value
        End Set
    End Property

End Class

''' <summary>
''' Maps an e-mail address as two attributes, id and domain, with no element content.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="emailType", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class emailType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pid As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pdomain As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property id() As String
        Get
            Return pid
        End Get
        Set(ByVal value As String)
            pid = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property domain() As String
        Get
            Return pdomain
        End Get
        Set(ByVal value As String)
            pdomain = value
        End Set
    End Property
    
End Class


''' <summary>
''' author is written as an attribute, and year and license as child elements. pyear is plain text
''' declared as gYear, so this class does no date parsing.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="copyrightType", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class copyrightType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pauthor As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pyear As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public plicense As String

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property author() As String
        Get
            Return pauthor
        End Get
        Set(ByVal value As String)
            pauthor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property year() As String
        Get
            Return pyear
        End Get
        Set(ByVal value As String)
            pyear = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property license() As String
        Get
            Return plicense
        End Get
        Set(ByVal value As String)
            plicense = value
        End Set
    End Property


End Class


''' <summary>
''' XmlAnyElement collects every child element of extensions into Any, keeping unknown content on
''' read and writing it back on save. Any stays Nothing when there is no such content.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="extensionsType", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class extensionsType
    <System.Xml.Serialization.XmlAnyElementAttribute()> Public [Any]() As System.Xml.XmlElement

End Class

<System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="metadataType", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class metadataType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pname As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pdesc As String


    <System.Xml.Serialization.XmlElementAttribute(GetType(personType), ElementName:="author", IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pauthor As personType
    <System.Xml.Serialization.XmlElementAttribute(GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pcopyright As copyrightType


    ''' <summary>
    ''' XmlElement on a collection writes each item as its own link element directly inside
    ''' metadata, with no wrapping list element. On read, the serializer fills plinkCollection from
    ''' those repeated elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public plinkCollection As linkTypeCollection


    ''' <summary>
    ''' Starts at the construction time, but the element is written only when ptimeSpecified is
    ''' True. A new object therefore leaves time out until the time or timeUtc setter runs.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptime As System.DateTime = DateTime.Now
    ''' <summary>
    ''' Follows XmlSerializer's Specified convention: this flag decides whether ptime is emitted.
    ''' The serializer sets it to True when reading a file that contains a time element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptimeSpecified As Boolean


    <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pkeywords As String


    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pextensions As extensionsType
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property name() As String
        Get
            Return pname
        End Get
        Set(ByVal value As String)
            pname = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property desc() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property author() As personType
        Get
            If (Me.pauthor Is Nothing) Then
                Me.pauthor = New personType
            End If
            Return (Me.pauthor)
        End Get
        Set(ByVal value As personType)
            pauthor = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property copyright() As copyrightType
        Get
            If (Me.pcopyright Is Nothing) Then
                Me.pcopyright = New copyrightType
            End If
            Return (Me.pcopyright)
        End Get
        Set(ByVal value As copyrightType)
            pcopyright = value
        End Set
    End Property


    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property linkCollection() As linkTypeCollection
        Get
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection
            End If
            Return (Me.plinkCollection)
        End Get
        Set(ByVal value As linkTypeCollection)
            plinkCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property time() As System.DateTime
        Get
            Return ptime
        End Get
        Set(ByVal value As System.DateTime)
            ptime = value
            ' Setting the property also marks time as specified so the element is saved. Assigning
            ' ptime directly does not.
            ptimeSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Gives a UTC view of the same stored value. With the machine at UTC+2, a stored local 14:00
    ''' reads back as 12:00, and setting 12:00 UTC stores 14:00 local. ToLocalTime treats a value of
    ''' Kind Unspecified as UTC.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property timeUtc() As System.DateTime
        Get
            Return ptime.ToUniversalTime
        End Get
        Set(ByVal value As System.DateTime)
            ptime = value.ToLocalTime
            ptimeSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property keywords() As String
        Get
            Return pkeywords
        End Get
        Set(ByVal value As String)
            pkeywords = value
        End Set
    End Property


    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return (Me.pextensions)
        End Get
        Set(ByVal value As extensionsType)
            pextensions = value
        End Set
    End Property

End Class



''' <summary>
''' The only class in this file with XmlRoot, so it is the type to pass to XmlSerializer for a whole
''' file. Its element is recentFiles in the schema namespace, and all of its members come from
''' recentFilesType.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlRoot(ElementName:="recentFiles", Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1", IsNullable:=False)> Public Class recentFiles
    Inherits recentFilesType
End Class


End Namespace
