Imports System.Xml.Serialization

Namespace XsdMapsServers
'''<remarks/>
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class headTypeCollection
    Inherits System.Collections.ArrayList
    
    '''<remarks/>
    Public Function Add(ByVal obj As headType) As headType
        MyBase.Add(obj)
        Return obj
    End Function
    
    '''<remarks/>
    Public Function Add() As headType
        Return Add(New headType())
    End Function
    
    '''<remarks/>
    Public Sub Insert(ByVal index As Integer, ByVal obj As headType)
        MyBase.Insert(index, obj)
    End Sub
    
    '''<remarks/>
    Public Sub Remove(ByVal obj As headType)
        MyBase.Remove(obj)
    End Sub
    
    '''<remarks/>
    Default Public Shadows Property Item(ByVal index As Integer) As headType
        Get
            Return CType(MyBase.Item(index),headType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class bodyTypeCollection
    Inherits System.Collections.ArrayList
    
    '''<remarks/>
    Public Function Add(ByVal obj As bodyType) As bodyType
        MyBase.Add(obj)
        Return obj
    End Function
    
    '''<remarks/>
    Public Function Add() As bodyType
        Return Add(New bodyType())
    End Function
    
    '''<remarks/>
    Public Sub Insert(ByVal index As Integer, ByVal obj As bodyType)
        MyBase.Insert(index, obj)
    End Sub
    
    '''<remarks/>
    Public Sub Remove(ByVal obj As bodyType)
        MyBase.Remove(obj)
    End Sub
    
    '''<remarks/>
    Default Public Shadows Property Item(ByVal index As Integer) As bodyType
        Get
            Return CType(MyBase.Item(index),bodyType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="headType", [Namespace]:="http://www.belrifen.it/xsd/mapsServers/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class headType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("code", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/mapsServers/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcode As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("custom", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/mapsServers/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcustom As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcustomSpecified As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property code() As String
        Get
            Return Me.pcode
        End Get
        Set
            Me.pcode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="bodyType", [Namespace]:="http://www.belrifen.it/xsd/mapsServers/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class bodyType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("code", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/mapsServers/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcode As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("custom", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/mapsServers/1/1", IsNullable:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcustom As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcustomSpecified As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property code() As String
        Get
            Return Me.pcode
        End Get
        Set
            Me.pcode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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
End Namespace
