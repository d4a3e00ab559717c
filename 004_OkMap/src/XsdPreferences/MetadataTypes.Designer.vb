Namespace XsdPreferences
<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class metadataType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdesc As String
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(personType), ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As personType
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcopyright As copyrightType
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plinkCollection As linkTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptime As Date
    
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptimeSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pkeywords As String
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType2
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set
            Me.pdesc = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property author() As personType
        Get
            If (Me.pauthor Is Nothing) Then
                Me.pauthor = New personType
            End If
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property copyright() As copyrightType
        Get
            If (Me.pcopyright Is Nothing) Then
                Me.pcopyright = New copyrightType
            End If
            Return Me.pcopyright
        End Get
        Set
            Me.pcopyright = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property linkCollection() As linkTypeCollection
        Get
            If (Me.plinkCollection Is Nothing) Then
                Me.plinkCollection = New linkTypeCollection
            End If
            Return Me.plinkCollection
        End Get
        Set
            Me.plinkCollection = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property time() As Date
        Get
            Return Me.ptime
        End Get
        Set
            Me.ptime = value
            Me.ptimeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property timeUtc() As Date
        Get
            Return Me.ptime.ToUniversalTime
        End Get
        Set
            Me.ptime = value.ToLocalTime
            Me.ptimeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set
            Me.pkeywords = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property extensions() As extensionsType2
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType2
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        Me.ptime = System.DateTime.Now
    End Sub
    
End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType2", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class extensionsType2
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class copyrightType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pyear As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plicense As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set
            Me.pyear = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property license() As String
        Get
            Return Me.plicense
        End Get
        Set
            Me.plicense = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class


<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phref As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptext As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptype As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set
            Me.phref = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set
            Me.ptext = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property [type]() As String
        Get
            Return Me.ptype
        End Get
        Set
            Me.ptype = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class emailType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pid As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdomain As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set
            Me.pid = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set
            Me.pdomain = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class personType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(emailType), ElementName:="email", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pemail As emailType
    
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plink As linkType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property email() As emailType
        Get
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set
            Me.pemail = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property link() As linkType
        Get
            If (Me.plink Is Nothing) Then
                Me.plink = New linkType
            End If
            Return Me.plink
        End Get
        Set
            Me.plink = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="registrationType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class registrationType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="code", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcode As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="password", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ppassword As String
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="key", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pkey As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property code() As String
        Get
            Return Me.pcode
        End Get
        Set
            Me.pcode = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property password() As String
        Get
            Return Me.ppassword
        End Get
        Set
            Me.ppassword = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property key() As String
        Get
            Return Me.pkey
        End Get
        Set
            Me.pkey = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

<System.Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="reviewType", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class reviewType
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="startupCount", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pstartupCount As Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pstartupCountSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="realUse", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prealUse As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prealUseSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="lastPromptDate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.prefschema.example/xsd/preferences/1/1"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plastPromptDate As Date
    
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plastPromptDateSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property startupCount() As Integer
        Get
            Return Me.pstartupCount
        End Get
        Set
            Me.pstartupCount = value
            Me.pstartupCountSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property realUse() As Boolean
        Get
            Return Me.prealUse
        End Get
        Set
            Me.prealUse = value
            Me.prealUseSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property lastPromptDate() As Date
        Get
            Return Me.plastPromptDate
        End Get
        Set
            Me.plastPromptDate = value
            Me.plastPromptDateSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property lastPromptDateUtc() As Date
        Get
            Return Me.plastPromptDate.ToUniversalTime
        End Get
        Set
            Me.plastPromptDate = value.ToLocalTime
            Me.plastPromptDateSpecified = true
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        Me.plastPromptDate = System.DateTime.Now
    End Sub
    
End Class
End Namespace
