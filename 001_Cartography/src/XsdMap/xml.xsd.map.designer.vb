Namespace XsdMap
''' <summary>
''' Load Map Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class loadMapTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As loadMapType) As loadMapType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As loadMapType
        Return Me.Add(New loadMapType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As loadMapType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As loadMapType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As loadMapType
        Get
            Return CType(MyBase.Item(index),loadMapType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Point Type with elev and time
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class pntTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As pntType) As pntType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As pntType
        Return Me.Add(New pntType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As pntType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As pntType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As pntType
        Get
            Return CType(MyBase.Item(index),pntType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Theme Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class themeTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As themeType) As themeType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As themeType
        Return Me.Add(New themeType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As themeType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As themeType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As themeType
        Get
            Return CType(MyBase.Item(index),themeType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Part type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class partTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As partType) As partType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As partType
        Return Me.Add(New partType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As partType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As partType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As partType
        Get
            Return CType(MyBase.Item(index),partType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Icon Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class iconTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As iconType) As iconType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As iconType
        Return Me.Add(New iconType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As iconType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As iconType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As iconType
        Get
            Return CType(MyBase.Item(index),iconType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Polyline Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class polyLineTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As polyLineType) As polyLineType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As polyLineType
        Return Me.Add(New polyLineType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As polyLineType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As polyLineType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As polyLineType
        Get
            Return CType(MyBase.Item(index),polyLineType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Link Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As linkType
        Return Me.Add(New linkType)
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

''' <summary>
''' Point Type with elev and time
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class multiPointTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As multiPointType) As multiPointType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As multiPointType
        Return Me.Add(New multiPointType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As multiPointType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As multiPointType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As multiPointType
        Get
            Return CType(MyBase.Item(index),multiPointType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Pie Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class pieTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As pieType) As pieType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As pieType
        Return Me.Add(New pieType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As pieType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As pieType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As pieType
        Get
            Return CType(MyBase.Item(index),pieType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Transformation type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class forCoeffCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As Double) As Double
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As Double
        Return Me.Add(New Double)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Double)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As Double)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As Double
        Get
            Return CType(MyBase.Item(index),Double)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Point2 Type with elev and time
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class pointTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As pointType) As pointType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As pointType
        Return Me.Add(New pointType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As pointType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As pointType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As pointType
        Get
            Return CType(MyBase.Item(index),pointType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Comment type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class commentTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As commentType) As commentType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As commentType
        Return Me.Add(New commentType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As commentType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As commentType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As commentType
        Get
            Return CType(MyBase.Item(index),commentType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Georefilled points type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class grefpntTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As grefpntType) As grefpntType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As grefpntType
        Return Me.Add(New grefpntType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As grefpntType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As grefpntType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As grefpntType
        Get
            Return CType(MyBase.Item(index),grefpntType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Polygon Type
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class polygonTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As polygonType) As polygonType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As polygonType
        Return Me.Add(New polygonType)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As polygonType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As polygonType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As polygonType
        Get
            Return CType(MyBase.Item(index),polygonType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Inverse transformation Doubles
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class invCoeffCollection
    Inherits System.Collections.ArrayList
    
    Public Overloads Function Add(ByVal obj As Double) As Double
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As Double
        Return Me.Add(New Double)
    End Function
    
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Double)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(ByVal obj As Double)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Overloads Property Item(ByVal index As Integer) As Double
        Get
            Return CType(MyBase.Item(index),Double)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Map Type
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType("mapType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class mapType

    ''' <summary>
    ''' Device version
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("version", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pversion As String
    
    ''' <summary>
    ''' Device creator
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("creator", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcreator As String
    
    ''' <summary>
    ''' Metadata
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(metadataType), ElementName:="metadata", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmetadata As metadataType
    
    ''' <summary>
    ''' Map name
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="filename", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfilename As String
    
    ''' <summary>
    ''' Map size
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(sizeType), ElementName:="size", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public psize As sizeType
    
    ''' <summary>
    ''' WebMap
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(webMapType), ElementName:="webMap", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pwebMap As webMapType
    
    ''' <summary>
    ''' Datum
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(datumType), ElementName:="datum", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdatum As datumType
    
    ''' <summary>
    ''' Projection
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(projectionPresetType), ElementName:="projectionPreset", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pprojectionPreset As projectionPresetType
    
    ''' <summary>
    ''' Grid in geographic coordinates
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(gridGeoType), ElementName:="gridGeo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridGeo As gridGeoType
    
    ''' <summary>
    ''' Grid in map coordinates
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(gridMetType), ElementName:="gridMet", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridMet As gridMetType
    
    ''' <summary>
    ''' Georeferenced points
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(grefType), ElementName:="gref", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgref As grefType
    
    ''' <summary>
    ''' Vectors
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(vectType), ElementName:="vect", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pvect As vectType
    
    ''' <summary>
    ''' Extensions
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(extensionsType2), ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType2
    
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
    Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set
            Me.pcreator = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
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
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property filename() As String
        Get
            Return Me.pfilename
        End Get
        Set
            Me.pfilename = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property size() As sizeType
        Get
            If (Me.psize Is Nothing) Then
                Me.psize = New sizeType
            End If
            Return Me.psize
        End Get
        Set
            Me.psize = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property webMap() As webMapType
        Get
            If (Me.pwebMap Is Nothing) Then
                Me.pwebMap = New webMapType
            End If
            Return Me.pwebMap
        End Get
        Set
            Me.pwebMap = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property datum() As datumType
        Get
            If (Me.pdatum Is Nothing) Then
                Me.pdatum = New datumType
            End If
            Return Me.pdatum
        End Get
        Set
            Me.pdatum = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property projectionPreset() As projectionPresetType
        Get
            If (Me.pprojectionPreset Is Nothing) Then
                Me.pprojectionPreset = New projectionPresetType
            End If
            Return Me.pprojectionPreset
        End Get
        Set
            Me.pprojectionPreset = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property gridGeo() As gridGeoType
        Get
            If (Me.pgridGeo Is Nothing) Then
                Me.pgridGeo = New gridGeoType
            End If
            Return Me.pgridGeo
        End Get
        Set
            Me.pgridGeo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property gridMet() As gridMetType
        Get
            If (Me.pgridMet Is Nothing) Then
                Me.pgridMet = New gridMetType
            End If
            Return Me.pgridMet
        End Get
        Set
            Me.pgridMet = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property gref() As grefType
        Get
            If (Me.pgref Is Nothing) Then
                Me.pgref = New grefType
            End If
            Return Me.pgref
        End Get
        Set
            Me.pgref = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property vect() As vectType
        Get
            If (Me.pvect Is Nothing) Then
                Me.pvect = New vectType
            End If
            Return Me.pvect
        End Get
        Set
            Me.pvect = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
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
End Class

''' <summary>
''' Metadata
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType("metadataType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class metadataType

    ''' <summary>
    ''' Name
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="name", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pname As String
    
    ''' <summary>
    ''' Description
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="desc", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdesc As String
    
    ''' <summary>
    ''' Author
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(personType), ElementName:="author", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As personType
    
    ''' <summary>
    ''' Copyright
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(copyrightType), ElementName:="copyright", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcopyright As copyrightType
    
    ''' <summary>
    ''' Link
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(linkType), ElementName:="link", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plinkCollection As linkTypeCollection
    
    ''' <summary>
    ''' Date
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="time", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptime As Date = DateTime.Now
    
    ''' <summary>
    ''' Date Specified
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptimeSpecified As Boolean
    
    ''' <summary>
    ''' Keywords
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="keywords", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pkeywords As String
    
    ''' <summary>
    ''' Bounds
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(boundsType), ElementName:="bounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pbounds As boundsType
    
    ''' <summary>
    ''' Extensions
    ''' </summary>
    <System.Xml.Serialization.XmlElement(GetType(extensionsType2), ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType2
    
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
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set
            Me.pdesc = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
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
    
    <System.Xml.Serialization.XmlIgnore()>  _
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
    
    <System.Xml.Serialization.XmlIgnore()>  _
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
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property time() As Date
        Get
            Return Me.ptime
        End Get
        Set
            Me.ptime = value
            Me.ptimeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property timeUtc() As Date
        Get
            Return Me.ptime.ToUniversalTime
        End Get
        Set
            Me.ptime = value.ToLocalTime
            Me.ptimeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property keywords() As String
        Get
            Return Me.pkeywords
        End Get
        Set
            Me.pkeywords = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property bounds() As boundsType
        Get
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New boundsType
            End If
            Return Me.pbounds
        End Get
        Set
            Me.pbounds = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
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
End Class

''' <summary>
''' Extensions type
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType("extensionsType2", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class extensionsType2

    ''' <summary>
    ''' Any attribute
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
End Class

''' <summary>
''' Copyright
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType("copyrightType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class copyrightType

    ''' <summary>
    ''' Author
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("author", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pauthor As String
    
    ''' <summary>
    ''' Year
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="year", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="gYear", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pyear As String
    
    ''' <summary>
    ''' Licence
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="license", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="anyURI", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plicense As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property author() As String
        Get
            Return Me.pauthor
        End Get
        Set
            Me.pauthor = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property year() As String
        Get
            Return Me.pyear
        End Get
        Set
            Me.pyear = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property license() As String
        Get
            Return Me.plicense
        End Get
        Set
            Me.plicense = value
        End Set
    End Property
End Class

''' <summary>
''' Link
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType("linkType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkType

    ''' <summary>
    ''' Href
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("href", DataType:="anyURI"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phref As String
    
    ''' <summary>
    ''' Text
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="text", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptext As String
    
    ''' <summary>
    ''' Type
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="type", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptype As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property href() As String
        Get
            Return Me.phref
        End Get
        Set
            Me.phref = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property text() As String
        Get
            Return Me.ptext
        End Get
        Set
            Me.ptext = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property [type]() As String
        Get
            Return Me.ptype
        End Get
        Set
            Me.ptype = value
        End Set
    End Property
End Class

''' <summary>
''' email
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlType("emailType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class emailType

    ''' <summary>
    ''' Id
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("id", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pid As String
    
    ''' <summary>
    ''' Domain
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("domain", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdomain As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set
            Me.pid = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set
            Me.pdomain = value
        End Set
    End Property
End Class

End Namespace
