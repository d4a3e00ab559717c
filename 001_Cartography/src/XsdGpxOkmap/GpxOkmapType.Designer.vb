Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace XsdGpxOkmap

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="rteoptionsType", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1")>  _
    Public Class rteoptionsType

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="shapevis", DataType:="boolean", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pshapevis As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pshapevisSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="labelvis", DataType:="boolean", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plabelvis As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plabelvisSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="selected", DataType:="boolean", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselected As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pselectedSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="textShiftX", DataType:="int", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptextShiftX As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptextShiftXSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="textShiftY", DataType:="int", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptextShiftY As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptextShiftYSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="textRotation", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptextRotation As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptextRotationSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType2), ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType2

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property shapevis() As Boolean
            Get
                Return Me.pshapevis
            End Get
            Set
                Me.pshapevis = value
                Me.pshapevisSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property labelvis() As Boolean
            Get
                Return Me.plabelvis
            End Get
            Set
                Me.plabelvis = value
                Me.plabelvisSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property selected() As Boolean
            Get
                Return Me.pselected
            End Get
            Set
                Me.pselected = value
                Me.pselectedSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property textShiftX() As Integer
            Get
                Return Me.ptextShiftX
            End Get
            Set
                Me.ptextShiftX = value
                Me.ptextShiftXSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property textShiftY() As Integer
            Get
                Return Me.ptextShiftY
            End Get
            Set
                Me.ptextShiftY = value
                Me.ptextShiftYSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property textRotation() As Decimal
            Get
                Return Me.ptextRotation
            End Get
            Set
                Me.ptextRotation = value
                Me.ptextRotationSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType2
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType2()
                End If
                Return Me.pextensions
            End Get
            Set
                Me.pextensions = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType2", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1")>  _
    Public Class extensionsType2

        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="wptoptions", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1", IsNullable:=false)>  _
    Public Class wptoptions
        Inherits wptoptionsType
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="trkoptions", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1", IsNullable:=false)>  _
    Public Class trkoptions
        Inherits trkoptionsType
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="rteoptions", [Namespace]:="http://www.okmap.it/xsd/gpx_okmap/1/1", IsNullable:=false)>  _
    Public Class rteoptions
        Inherits rteoptionsType
    End Class

End Namespace
