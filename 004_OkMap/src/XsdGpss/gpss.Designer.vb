Namespace XsdGpss
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As linkType
        Return MyClass.Add(New linkType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As linkType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index),linkType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class gpsTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As gpsType) As gpsType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As gpsType
        Return MyClass.Add(New gpsType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As gpsType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As gpsType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As gpsType
        Get
            Return CType(MyBase.Item(index),gpsType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("personType", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class personType
    
    <System.Xml.Serialization.XmlElementAttribute("name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    <System.Xml.Serialization.XmlElementAttribute("email", GetType(emailType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pemail As emailType
    
    <System.Xml.Serialization.XmlElementAttribute("link", GetType(linkType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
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
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("linkType", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phref As String
    
    <System.Xml.Serialization.XmlElementAttribute("text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptext As String
    
    <System.Xml.Serialization.XmlElementAttribute("type", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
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
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("emailType", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class emailType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pid As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"),  _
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
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("copyrightType", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class copyrightType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As String
    
    <System.Xml.Serialization.XmlElementAttribute("year", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pyear As String
    
    <System.Xml.Serialization.XmlElementAttribute("license", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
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
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("extensionsType", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class extensionsType
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("gpssType", [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class gpssType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pversion As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcreator As String
    
    <System.Xml.Serialization.XmlElementAttribute("metadata", GetType(metadataType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmetadata As metadataType
    
    <System.Xml.Serialization.XmlElementAttribute("gps", GetType(gpsType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgpsCollection As gpsTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.mapschemas.example/xsd/gpss/1/1"),  _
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
                Me.pmetadata = New metadataType
            End If
            Return Me.pmetadata
        End Get
        Set
            Me.pmetadata = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gpsCollection() As gpsTypeCollection
        Get
            If (Me.pgpsCollection Is Nothing) Then
                Me.pgpsCollection = New gpsTypeCollection
            End If
            Return Me.pgpsCollection
        End Get
        Set
            Me.pgpsCollection = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property extensions() As extensionsType
        Get
            If (Me.pextensions Is Nothing) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
End Class
End Namespace
