Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace XsdProject

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="metadataType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class metadataType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="name",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="desc",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(personType),  _
         ElementName:="author",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pauthor As personType

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(copyrightType),  _
         ElementName:="copyright",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcopyright As copyrightType

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(linkType),  _
         ElementName:="link",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plinkCollection As linkTypeCollection

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="time",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="dateTime",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptime As Date

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptimeSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="keywords",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pkeywords As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(extensionsType),  _
         ElementName:="extensions",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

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
                    Me.pauthor = New personType()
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
                    Me.pcopyright = New copyrightType()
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
                    Me.plinkCollection = New linkTypeCollection()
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
                Return Me.ptime.ToUniversalTime()
            End Get
            Set
                Me.ptime = value.ToLocalTime()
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
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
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

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="extensionsType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class extensionsType

        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Any() As System.Xml.XmlElement

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="copyrightType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class copyrightType

        <System.Xml.Serialization.XmlAttributeAttribute(  _
         AttributeName:="author",  _
         DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pauthor As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="year",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="gYear",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pyear As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="license",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="anyURI",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="linkType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class linkType

        <System.Xml.Serialization.XmlAttributeAttribute(  _
         AttributeName:="href",  _
         DataType:="anyURI"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public phref As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="text",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptext As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="type",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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
        Public Property type() As String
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

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="emailType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class emailType

        <System.Xml.Serialization.XmlAttributeAttribute(  _
         AttributeName:="id",  _
         DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pid As String

        <System.Xml.Serialization.XmlAttributeAttribute(  _
         AttributeName:="domain",  _
         DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="personType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class personType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="name",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(emailType),  _
         ElementName:="email",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pemail As emailType

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(linkType),  _
         ElementName:="link",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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
                    Me.pemail = New emailType()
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
                    Me.plink = New linkType()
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

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="mapType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class mapType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="filename",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfilename As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filename() As String
            Get
                Return Me.pfilename
            End Get
            Set
                Me.pfilename = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="webMapType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class webMapType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="centerLat",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="decimal",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcenterLat As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcenterLatSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="centerLon",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="decimal",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcenterLon As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcenterLonSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="zoom",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="int",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pzoom As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pzoomSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(loadMapType),  _
         ElementName:="loadMap",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ploadMapCollection As loadMapTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property centerLat() As Decimal
            Get
                Return Me.pcenterLat
            End Get
            Set
                Me.pcenterLat = value
                Me.pcenterLatSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property centerLon() As Decimal
            Get
                Return Me.pcenterLon
            End Get
            Set
                Me.pcenterLon = value
                Me.pcenterLonSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property zoom() As Integer
            Get
                Return Me.pzoom
            End Get
            Set
                Me.pzoom = value
                Me.pzoomSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property loadMapCollection() As loadMapTypeCollection
            Get
                If (Me.ploadMapCollection Is Nothing) Then
                    Me.ploadMapCollection = New loadMapTypeCollection()
                End If
                Return Me.ploadMapCollection
            End Get
            Set
                Me.ploadMapCollection = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="loadMapType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class loadMapType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="type",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptype As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="map",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmap As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="opacity",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="decimal",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacity As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacitySpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="zIndex",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="int",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pzIndex As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pzIndexSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set
                Me.ptype = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property map() As String
            Get
                Return Me.pmap
            End Get
            Set
                Me.pmap = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property opacity() As Decimal
            Get
                Return Me.popacity
            End Get
            Set
                Me.popacity = value
                Me.popacitySpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property zIndex() As Integer
            Get
                Return Me.pzIndex
            End Get
            Set
                Me.pzIndex = value
                Me.pzIndexSpecified = true
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="gpxType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class gpxType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="filename",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfilename As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filename() As String
            Get
                Return Me.pfilename
            End Get
            Set
                Me.pfilename = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="photoType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class photoType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="filename",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfilename As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filename() As String
            Get
                Return Me.pfilename
            End Get
            Set
                Me.pfilename = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="toponymType",  _
     Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class toponymType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="filename",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/project/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfilename As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filename() As String
            Get
                Return Me.pfilename
            End Get
            Set
                Me.pfilename = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlRootAttribute(  _
      ElementName:="project",  _
      Namespace:="http://www.belrifen.it/xsd/project/1/1",  _
      IsNullable:=false)>  _
    Public Class project
        Inherits projectType

        Public Sub New()
            MyBase.New
        End Sub
    End Class
End Namespace

Namespace XsdRecentFiles

    <Serializable(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class linkTypeCollection
        Inherits ArrayList

        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Add = obj
        End Function

        Public Overloads Function Add() As linkType
            Add = Me.Add(New linkType())
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As linkType
            Get
                Item = CType(MyBase.Item(index),linkType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    <Serializable(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class recentFileTypeCollection
        Inherits ArrayList

        Public Overloads Function Add(ByVal obj As recentFileType) As recentFileType
            MyBase.Add(obj)
            Add = obj
        End Function

        Public Overloads Function Add() As recentFileType
            Add = Me.Add(New recentFileType())
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As recentFileType)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As recentFileType)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As recentFileType
            Get
                Item = CType(MyBase.Item(index),recentFileType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="personType",  _
     Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class personType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="name",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(emailType),  _
         ElementName:="email",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pemail As emailType

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(linkType),  _
         ElementName:="link",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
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
                    Me.pemail = New emailType()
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
                    Me.plink = New linkType()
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

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="recentFileType",  _
     Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class recentFileType

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="filename",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfilename As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         ElementName:="fileformat",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         DataType:="string",  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfileformat As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filename() As String
            Get
                Return Me.pfilename
            End Get
            Set
                Me.pfilename = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fileformat() As String
            Get
                Return Me.pfileformat
            End Get
            Set
                Me.pfileformat = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute(  _
     TypeName:="recentFilesType",  _
     Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class recentFilesType

        <System.Xml.Serialization.XmlAttributeAttribute(  _
         AttributeName:="version",  _
         DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pversion As String

        <System.Xml.Serialization.XmlAttributeAttribute(  _
         AttributeName:="creator",  _
         DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcreator As String

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(metadataType),  _
         ElementName:="metadata",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmetadata As metadataType

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(recentFileType),  _
         ElementName:="recentFile",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public precentFileCollection As recentFileTypeCollection

        <System.Xml.Serialization.XmlElementAttribute(  _
         Type:=GetType(extensionsType),  _
         ElementName:="extensions",  _
         IsNullable:=false,  _
         Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
         Namespace:="http://www.belrifen.it/xsd/recentFiles/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set
                Me.pversion = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set
                Me.pcreator = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property metadata() As metadataType
            Get
                If (Me.pmetadata Is Nothing) Then
                    Me.pmetadata = New metadataType()
                End If
                Return Me.pmetadata
            End Get
            Set
                Me.pmetadata = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property recentFileCollection() As recentFileTypeCollection
            Get
                If (Me.precentFileCollection Is Nothing) Then
                    Me.precentFileCollection = New recentFileTypeCollection()
                End If
                Return Me.precentFileCollection
            End Get
            Set
                Me.precentFileCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
                End If
                Return Me.pextensions
            End Get
            Set
                Me.pextensions = value
            End Set
        End Property

        Public Sub New()
            MyBase.New
        End Sub
    End Class
End Namespace
