Option Strict Off
Option Explicit On

Namespace XsdMap
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="grefType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class grefType

        <System.Xml.Serialization.XmlElementAttribute(GetType(grefpntType), ElementName:="grefpnt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pgrefpntCollection As grefpntTypeCollection

        <System.Xml.Serialization.XmlElementAttribute(GetType(Double), ElementName:="forCoeff", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pforCoeffCollection As forCoeffCollection

        <System.Xml.Serialization.XmlElementAttribute(GetType(Double), ElementName:="invCoeff", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pinvCoeffCollection As invCoeffCollection

        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property grefpntCollection() As grefpntTypeCollection
            Get
                If (Me.pgrefpntCollection Is Nothing) Then
                    Me.pgrefpntCollection = New grefpntTypeCollection
                End If
                Return Me.pgrefpntCollection
            End Get
            Set(ByVal value As grefpntTypeCollection)
                Me.pgrefpntCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property forCoeffCollection() As forCoeffCollection
            Get
                If (Me.pforCoeffCollection Is Nothing) Then
                    Me.pforCoeffCollection = New forCoeffCollection
                End If
                Return Me.pforCoeffCollection
            End Get
            Set(ByVal value As forCoeffCollection)
                Me.pforCoeffCollection = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()>  _
        Public Property invCoeffCollection() As invCoeffCollection
            Get
                If (Me.pinvCoeffCollection Is Nothing) Then
                    Me.pinvCoeffCollection = New invCoeffCollection
                End If
                Return Me.pinvCoeffCollection
            End Get
            Set(ByVal value As invCoeffCollection)
                Me.pinvCoeffCollection = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="grefpntType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class grefpntType

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="x", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public px As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pxSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="y", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public py As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pySpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="lon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plon As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plonSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="lat", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plat As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public platSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property x() As Integer
            Get
                Return Me.px
            End Get
            Set(ByVal value As Integer)
                Me.px = value
                Me.pxSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property y() As Integer
            Get
                Return Me.py
            End Get
            Set(ByVal value As Integer)
                Me.py = value
                Me.pySpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property lon() As Decimal
            Get
                Return Me.plon
            End Get
            Set(ByVal value As Decimal)
                Me.plon = value
                Me.plonSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property lat() As Decimal
            Get
                Return Me.plat
            End Get
            Set(ByVal value As Decimal)
                Me.plat = value
                Me.platSpecified = true
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="polyLineType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class polyLineType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="label", DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plabel As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvisibleSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(GetType(vboundsType), ElementName:="bounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbounds As vboundsType

        <System.Xml.Serialization.XmlElementAttribute(GetType(partType), ElementName:="parts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppartsCollection As partTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property label() As String
            Get
                Return Me.plabel
            End Get
            Set(ByVal value As String)
                Me.plabel = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                Me.pvisible = value
                Me.pvisibleSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bounds() As vboundsType
            Get
                If (Me.pbounds Is Nothing) Then
                    Me.pbounds = New vboundsType
                End If
                Return Me.pbounds
            End Get
            Set(ByVal value As vboundsType)
                Me.pbounds = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property partsCollection() As partTypeCollection
            Get
                If (Me.ppartsCollection Is Nothing) Then
                    Me.ppartsCollection = New partTypeCollection
                End If
                Return Me.ppartsCollection
            End Get
            Set(ByVal value As partTypeCollection)
                Me.ppartsCollection = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="polygonType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class polygonType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="label", DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plabel As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvisibleSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(GetType(vboundsType), ElementName:="bounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbounds As vboundsType

        <System.Xml.Serialization.XmlElementAttribute(GetType(partType), ElementName:="parts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppartsCollection As partTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property label() As String
            Get
                Return Me.plabel
            End Get
            Set(ByVal value As String)
                Me.plabel = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                Me.pvisible = value
                Me.pvisibleSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bounds() As vboundsType
            Get
                If (Me.pbounds Is Nothing) Then
                    Me.pbounds = New vboundsType
                End If
                Return Me.pbounds
            End Get
            Set(ByVal value As vboundsType)
                Me.pbounds = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property partsCollection() As partTypeCollection
            Get
                If (Me.ppartsCollection Is Nothing) Then
                    Me.ppartsCollection = New partTypeCollection
                End If
                Return Me.ppartsCollection
            End Get
            Set(ByVal value As partTypeCollection)
                Me.ppartsCollection = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="partType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class partType

        <System.Xml.Serialization.XmlElementAttribute(GetType(pntType), ElementName:="points", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppointsCollection As pntTypeCollection

        <System.Runtime.InteropServices.DispId(-4)>
        Public Function GetEnumerator() As System.Collections.IEnumerator
            GetEnumerator = Me.pointsCollection.GetEnumerator
        End Function

        Public Function Add(ByVal obj As pntType) As pntType
            Add = Me.pointsCollection.Add(obj)
        End Function

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As pntType
            Get
                return (Me.pointsCollection(index))
            End Get
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property Count As Integer
            Get
                return (Me.pointsCollection.Count)
            End Get
        End Property

        Public Sub Clear()
            Me.pointsCollection.Clear
        End Sub

        Public Function Remove(ByVal index As Integer) As pntType
            Dim f As pntType = Me.pointsCollection.Item(index)
            Remove = f
            Me.pointsCollection.Remove(f)
        End Function

        Public Sub Remove(obj As Object)
            Me.pointsCollection.Remove(CType(obj, pntType))
        End Sub

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property pointsCollection() As pntTypeCollection
            Get
                If (Me.ppointsCollection Is Nothing) Then
                    Me.ppointsCollection = New pntTypeCollection
                End If
                Return Me.ppointsCollection
            End Get
            Set(ByVal value As pntTypeCollection)
                Me.ppointsCollection = value
            End Set
        End Property
    End Class


    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="pieType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class pieType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="label", DataType:="string"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plabel As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvisible As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvisibleSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(GetType(vboundsType), ElementName:="bounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pbounds As vboundsType

        <System.Xml.Serialization.XmlElementAttribute(GetType(pntType), ElementName:="point", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppoint As pntType

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="startAngle", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pstartAngle As Double

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pstartAngleSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="totAngle", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptotAngle As Double

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptotAngleSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="ray", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="double", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pray As Double

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public praySpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="circles", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcircles As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcirclesSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="parts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pparts As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppartsSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property label() As String
            Get
                Return Me.plabel
            End Get
            Set(ByVal value As String)
                Me.plabel = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property visible() As Boolean
            Get
                Return Me.pvisible
            End Get
            Set(ByVal value As Boolean)
                Me.pvisible = value
                Me.pvisibleSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set(ByVal value As Boolean)
                Me.pselected = value
                Me.pselectedSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property bounds() As vboundsType
            Get
                If (Me.pbounds Is Nothing) Then
                    Me.pbounds = New vboundsType
                End If
                Return Me.pbounds
            End Get
            Set(ByVal value As vboundsType)
                Me.pbounds = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property point() As pntType
            Get
                If (Me.ppoint Is Nothing) Then
                    Me.ppoint = New pntType
                End If
                Return Me.ppoint
            End Get
            Set(ByVal value As pntType)
                Me.ppoint = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property startAngle() As Double
            Get
                Return Me.pstartAngle
            End Get
            Set(ByVal value As Double)
                Me.pstartAngle = value
                Me.pstartAngleSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property totAngle() As Double
            Get
                Return Me.ptotAngle
            End Get
            Set(ByVal value As Double)
                Me.ptotAngle = value
                Me.ptotAngleSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ray() As Double
            Get
                Return Me.pray
            End Get
            Set(ByVal value As Double)
                Me.pray = value
                Me.praySpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property circles() As Integer
            Get
                Return Me.pcircles
            End Get
            Set(ByVal value As Integer)
                Me.pcircles = value
                Me.pcirclesSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property parts() As Integer
            Get
                Return Me.pparts
            End Get
            Set(ByVal value As Integer)
                Me.pparts = value
                Me.ppartsSpecified = true
            End Set
        End Property
    End Class

End Namespace
