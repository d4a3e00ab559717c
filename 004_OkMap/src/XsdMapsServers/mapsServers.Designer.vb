Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace XsdMapsServers
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="mapsServerType", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class mapsServerType
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pname As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="url", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public purl As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="serverNodes", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pserverNodes As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="attributions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pattributions As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="group", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pgroup As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="type", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptype As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="version", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pversion As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="layer", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public player As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="mapFormat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmapFormat As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="projection", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pprojection As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="style", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pstyle As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="matrixSet", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmatrixSet As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="httpReferer", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public phttpReferer As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="lat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plat As Decimal
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public platSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="lon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plon As Decimal
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plonSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="covered", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcovered As String
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="minZoom", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pminZoom As Integer
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pminZoomSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="maxZoom", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmaxZoom As Integer
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmaxZoomSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="active", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pactive As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pactiveSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="canSaved", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcanSaved As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcanSavedSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="custom", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcustom As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcustomSpecified As Boolean
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set
                Me.pname = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property url() As String
            Get
                Return Me.purl
            End Get
            Set
                Me.purl = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property serverNodes() As String
            Get
                Return Me.pserverNodes
            End Get
            Set
                Me.pserverNodes = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property attributions() As String
            Get
                Return Me.pattributions
            End Get
            Set
                Me.pattributions = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property group() As String
            Get
                Return Me.pgroup
            End Get
            Set
                Me.pgroup = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property type() As String
            Get
                Return Me.ptype
            End Get
            Set
                Me.ptype = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set
                Me.pversion = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property layer() As String
            Get
                Return Me.player
            End Get
            Set
                Me.player = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property mapFormat() As String
            Get
                Return Me.pmapFormat
            End Get
            Set
                Me.pmapFormat = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property projection() As String
            Get
                Return Me.pprojection
            End Get
            Set
                Me.pprojection = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property style() As String
            Get
                Return Me.pstyle
            End Get
            Set
                Me.pstyle = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property matrixSet() As String
            Get
                Return Me.pmatrixSet
            End Get
            Set
                Me.pmatrixSet = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property httpReferer() As String
            Get
                Return Me.phttpReferer
            End Get
            Set
                Me.phttpReferer = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property lat() As Decimal
            Get
                Return Me.plat
            End Get
            Set
                Me.plat = value
                Me.platSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property lon() As Decimal
            Get
                Return Me.plon
            End Get
            Set
                Me.plon = value
                Me.plonSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property covered() As String
            Get
                Return Me.pcovered
            End Get
            Set
                Me.pcovered = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property minZoom() As Integer
            Get
                Return Me.pminZoom
            End Get
            Set
                Me.pminZoom = value
                Me.pminZoomSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property maxZoom() As Integer
            Get
                Return Me.pmaxZoom
            End Get
            Set
                Me.pmaxZoom = value
                Me.pmaxZoomSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property active() As Boolean
            Get
                Return Me.pactive
            End Get
            Set
                Me.pactive = value
                Me.pactiveSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property canSaved() As Boolean
            Get
                Return Me.pcanSaved
            End Get
            Set
                Me.pcanSaved = value
                Me.pcanSavedSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property custom() As Boolean
            Get
                Return Me.pcustom
            End Get
            Set
                Me.pcustom = value
                Me.pcustomSpecified = true
            End Set
        End Property
    End Class
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="mapsServers", [Namespace]:="http://www.mapserver-schemas.example/xsd/mapsServers/1/1", IsNullable:=false)>  _
    Public Class mapsServers
        Inherits mapsServersType
    End Class
End Namespace
