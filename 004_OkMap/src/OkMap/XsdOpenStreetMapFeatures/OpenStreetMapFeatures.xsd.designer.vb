Option Strict Off
Option Explicit On

Namespace OkMap.XsdOpenStreetMapFeatures
<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="metadataType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class metadataType

    <System.Xml.Serialization.XmlElement("name", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pname As System.String

    <System.Xml.Serialization.XmlElement("desc", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdesc As System.String

    <System.Xml.Serialization.XmlElement("author", GetType(personType), IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pauthor As personType

    <System.Xml.Serialization.XmlElement("copyright", GetType(copyrightType), IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcopyright As copyrightType

    <System.Xml.Serialization.XmlElement("link", GetType(linkType), IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plinkCollection As linkTypeCollection

    <System.Xml.Serialization.XmlElement("time", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptime As System.DateTime

    <System.Xml.Serialization.XmlIgnore(),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptimeSpecified As Boolean

    <System.Xml.Serialization.XmlElement("keywords", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pkeywords As System.String

    <System.Xml.Serialization.XmlElement("extensions", GetType(extensionsType), IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"),  _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pextensions As extensionsType

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property name() As System.String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As System.String)
            Me.pname = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property desc() As System.String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As System.String)
            Me.pdesc = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property author() As personType
        Get
            If (Me.pauthor Is Nothing) Then
                Me.pauthor = New personType
            End If
            Return Me.pauthor
        End Get
        Set(ByVal value As personType)
            Me.pauthor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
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

    <System.Xml.Serialization.XmlIgnore()> _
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

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property time() As System.DateTime
        Get
            Return Me.ptime
        End Get
        Set(ByVal value As System.DateTime)
            Me.ptime = value
            Me.ptimeSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property timeUtc() As System.DateTime
        Get
            Return (Me.ptime.ToUniversalTime)
        End Get
        Set(ByVal value As System.DateTime)
            Me.ptime = value.ToLocalTime
            Me.ptimeSpecified = True
        End Set
    End Property


    <System.Xml.Serialization.XmlIgnore()> _
    Public Property keywords() As System.String
        Get
            Return Me.pkeywords
        End Get
        Set(ByVal value As System.String)
            Me.pkeywords = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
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

    Public Sub New()
        MyBase.New()
        Me.ptime = System.DateTime.Now
    End Sub
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="extensionsType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class extensionsType

    <System.Xml.Serialization.XmlAnyElement()> _
    Public Any() As System.Xml.XmlElement

End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="copyrightType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class copyrightType

    <System.Xml.Serialization.XmlAttribute(AttributeName:="author", DataType:="string"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pauthor As System.String

    <System.Xml.Serialization.XmlElement("year", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pyear As System.String

    <System.Xml.Serialization.XmlElement("license", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plicense As System.String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property author() As System.String
        Get
            Return Me.pauthor
        End Get
        Set(ByVal value As System.String)
            Me.pauthor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property year() As System.String
        Get
            Return Me.pyear
        End Get
        Set(ByVal value As System.String)
            Me.pyear = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property license() As System.String
        Get
            Return Me.plicense
        End Get
        Set(ByVal value As System.String)
            Me.plicense = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="linkType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class linkType

    <System.Xml.Serialization.XmlAttribute(AttributeName:="href", DataType:="anyURI"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public phref As System.String

    <System.Xml.Serialization.XmlElement("text", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As System.String

    <System.Xml.Serialization.XmlElement("type", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptype As System.String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property href() As System.String
        Get
            Return Me.phref
        End Get
        Set(ByVal value As System.String)
            Me.phref = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property text() As System.String
        Get
            Return Me.ptext
        End Get
        Set(ByVal value As System.String)
            Me.ptext = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property type() As System.String
        Get
            Return Me.ptype
        End Get
        Set(ByVal value As System.String)
            Me.ptype = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="emailType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class emailType

    <System.Xml.Serialization.XmlAttribute(AttributeName:="id", DataType:="string"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pid As System.String

    <System.Xml.Serialization.XmlAttribute(AttributeName:="domain", DataType:="string"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdomain As System.String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property id() As System.String
        Get
            Return Me.pid
        End Get
        Set(ByVal value As System.String)
            Me.pid = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property domain() As System.String
        Get
            Return Me.pdomain
        End Get
        Set(ByVal value As System.String)
            Me.pdomain = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="personType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class personType

    <System.Xml.Serialization.XmlElement("name", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pname As System.String

    <System.Xml.Serialization.XmlElement("email", GetType(emailType), IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pemail As emailType

    <System.Xml.Serialization.XmlElement("link", GetType(linkType), IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plink As linkType

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property name() As System.String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As System.String)
            Me.pname = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property email() As emailType
        Get
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set(ByVal value As emailType)
            Me.pemail = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property link() As linkType
        Get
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

<System.Serializable(), _
 System.Xml.Serialization.XmlType(TypeName:="featureType", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class featureType

    <System.Xml.Serialization.XmlElement("key", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pkey As System.String

    <System.Xml.Serialization.XmlElement("subkey", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psubkey As System.String

    <System.Xml.Serialization.XmlElement("value", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvalue As System.String

    <System.Xml.Serialization.XmlElement("node", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnode As Boolean

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnodeSpecified As Boolean

    <System.Xml.Serialization.XmlElement("way", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pway As Boolean

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwaySpecified As Boolean

    <System.Xml.Serialization.XmlElement("area", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public parea As Boolean

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pareaSpecified As Boolean

    <System.Xml.Serialization.XmlElement("relation", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public prelation As Boolean

    <System.Xml.Serialization.XmlIgnore(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public prelationSpecified As Boolean

    <System.Xml.Serialization.XmlElement("desc", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdesc As System.String

    <System.Xml.Serialization.XmlElement("lineColor", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plineColor() As System.Byte

    <System.Xml.Serialization.XmlElement("fillColor", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="hexBinary", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfillColor() As System.Byte

    <System.Xml.Serialization.XmlElement("lineWidth", IsNullable:=false, [Form]:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plineWidth As System.String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property key() As System.String
        Get
            Return Me.pkey
        End Get
        Set(ByVal value As System.String)
            Me.pkey = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property subkey() As System.String
        Get
            Return Me.psubkey
        End Get
        Set(ByVal value As System.String)
            Me.psubkey = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property value() As System.String
        Get
            Return Me.pvalue
        End Get
        Set(ByVal value As System.String)
            Me.pvalue = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property node() As Boolean
        Get
            Return Me.pnode
        End Get
        Set(ByVal value As Boolean)
            Me.pnode = value
            Me.pnodeSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property way() As Boolean
        Get
            Return Me.pway
        End Get
        Set(ByVal value As Boolean)
            Me.pway = value
            Me.pwaySpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property area() As Boolean
        Get
            Return Me.parea
        End Get
        Set(ByVal value As Boolean)
            Me.parea = value
            Me.pareaSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property relation() As Boolean
        Get
            Return Me.prelation
        End Get
        Set(ByVal value As Boolean)
            Me.prelation = value
            Me.prelationSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property desc() As System.String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As System.String)
            Me.pdesc = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property lineColor() As System.Byte()
        Get
            Return Me.plineColor
        End Get
        Set(ByVal value As System.Byte())
            Me.plineColor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property fillColor() As System.Byte()
        Get
            Return Me.pfillColor
        End Get
        Set(ByVal value As System.Byte())
            Me.pfillColor = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property lineWidth() As System.String
        Get
            Return Me.plineWidth
        End Get
        Set(ByVal value As System.String)
            Me.plineWidth = value
        End Set
    End Property
End Class

<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("openStreetMapFeatures", Namespace:="http://www.okmap.it/xsd/openStreetMapFeatures/1/1", IsNullable:=False)> _
Public Class openStreetMapFeatures
    Inherits openStreetMapFeaturesType
End Class

End Namespace
