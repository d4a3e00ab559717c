Imports System.Xml.Serialization

Namespace XsdPreferences
'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpsGateType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class gpsGateType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("server", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pserver As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("port", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pport As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("user", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public puser As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("password", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ppassword As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("transferDatum", GetType(datumType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptransferDatum As datumType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("debugFile", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdebugFile As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("timeInterval", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptimeInterval As Integer
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptimeIntervalSpecified As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property server() As String
        Get
            Return Me.pserver
        End Get
        Set
            Me.pserver = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property port() As String
        Get
            Return Me.pport
        End Get
        Set
            Me.pport = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property user() As String
        Get
            Return Me.puser
        End Get
        Set
            Me.puser = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property password() As String
        Get
            Return Me.ppassword
        End Get
        Set
            Me.ppassword = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property transferDatum() As datumType
        Get
            If (Me.ptransferDatum Is Nothing) Then
                Me.ptransferDatum = New datumType()
            End If
            Return Me.ptransferDatum
        End Get
        Set
            Me.ptransferDatum = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property debugFile() As String
        Get
            Return Me.pdebugFile
        End Get
        Set
            Me.pdebugFile = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property timeInterval() As Integer
        Get
            Return Me.ptimeInterval
        End Get
        Set
            Me.ptimeInterval = value
            Me.ptimeIntervalSpecified = true
        End Set
    End Property
End Class
End Namespace
