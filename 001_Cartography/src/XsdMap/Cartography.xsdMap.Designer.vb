Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace XsdMap

        <System.SerializableAttribute(),  _
         System.Xml.Serialization.XmlTypeAttribute(TypeName:="gridType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
         Public Class gridType

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="lonIncrement", IsNullable:=false, DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public plonIncrement As Integer

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public plonIncrementSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="latIncrement", IsNullable:=false, DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public platIncrement As Integer

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public platIncrementSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property lonIncrement() As Integer
        Get
            Return Me.plonIncrement
        End Get
        Set
            Me.plonIncrement = Value
            Me.plonIncrementSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property latIncrement() As Integer
        Get
            Return Me.platIncrement
        End Get
        Set
            Me.platIncrement = Value
            Me.platIncrementSpecified = true
        End Set
        End Property

    End Class

        <System.SerializableAttribute(),  _
         System.Xml.Serialization.XmlTypeAttribute(TypeName:="altGridType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
         Public Class altGridType

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="northIncrement", IsNullable:=false, DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pnorthIncrement As Integer

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pnorthIncrementSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="eastIncrement", IsNullable:=false, DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public peastIncrement As Integer

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public peastIncrementSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="projectionPredef", IsNullable:=false, DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pprojectionPredef As String

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="datum", IsNullable:=false, DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pdatum As String

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="proj", Type:=GetType(projType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pproj As projType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property northIncrement() As Integer
        Get
            Return Me.pnorthIncrement
        End Get
        Set
            Me.pnorthIncrement = Value
            Me.pnorthIncrementSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property eastIncrement() As Integer
        Get
            Return Me.peastIncrement
        End Get
        Set
            Me.peastIncrement = Value
            Me.peastIncrementSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property projectionPredef() As String
        Get
            Return Me.pprojectionPredef
        End Get
        Set
            Me.pprojectionPredef = Value
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property datum() As String
        Get
            Return Me.pdatum
        End Get
        Set
            Me.pdatum = Value
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property proj() As projType
        Get
            If (Me.pproj Is Nothing) Then
                Me.pproj = New projType()
            End If
            Return Me.pproj
        End Get
        Set
            Me.pproj = Value
        End Set
        End Property

    End Class

        <System.SerializableAttribute(),  _
         System.Xml.Serialization.XmlTypeAttribute(TypeName:="projType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
         Public Class projType

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pname As String

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="falseEasting", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pfalseEasting As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pfalseEastingSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="falseNorthing", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pfalseNorthing As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pfalseNorthingSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLon", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pcenterLon As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pcenterLonSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLat", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pcenterLat As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pcenterLatSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="scaleX", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pscaleX As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pscaleXSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="scaleY", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pscaleY As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pscaleYSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLineAzimuth", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pcenterLineAzimuth As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pcenterLineAzimuthSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLineBearing", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pcenterLineBearing As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pcenterLineBearingSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="firstStdLat", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public pfirstStdLat As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public pfirstStdLatSpecified As Boolean

             <System.Xml.Serialization.XmlElementAttribute(ElementName:="secondStdLat", IsNullable:=false, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"),  _
              System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
             Public psecondStdLat As Decimal

           <System.Xml.Serialization.XmlIgnoreAttribute(),  _
            System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
            Public psecondStdLatSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set
            Me.pname = Value
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property falseEasting() As Decimal
        Get
            Return Me.pfalseEasting
        End Get
        Set
            Me.pfalseEasting = Value
            Me.pfalseEastingSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property falseNorthing() As Decimal
        Get
            Return Me.pfalseNorthing
        End Get
        Set
            Me.pfalseNorthing = Value
            Me.pfalseNorthingSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerLon() As Decimal
        Get
            Return Me.pcenterLon
        End Get
        Set
            Me.pcenterLon = Value
            Me.pcenterLonSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerLat() As Decimal
        Get
            Return Me.pcenterLat
        End Get
        Set
            Me.pcenterLat = Value
            Me.pcenterLatSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property scaleX() As Decimal
        Get
            Return Me.pscaleX
        End Get
        Set
            Me.pscaleX = Value
            Me.pscaleXSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property scaleY() As Decimal
        Get
            Return Me.pscaleY
        End Get
        Set
            Me.pscaleY = Value
            Me.pscaleYSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerLineAzimuth() As Decimal
        Get
            Return Me.pcenterLineAzimuth
        End Get
        Set
            Me.pcenterLineAzimuth = Value
            Me.pcenterLineAzimuthSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property centerLineBearing() As Decimal
        Get
            Return Me.pcenterLineBearing
        End Get
        Set
            Me.pcenterLineBearing = Value
            Me.pcenterLineBearingSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property firstStdLat() As Decimal
        Get
            Return Me.pfirstStdLat
        End Get
        Set
            Me.pfirstStdLat = Value
            Me.pfirstStdLatSpecified = true
        End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property secondStdLat() As Decimal
        Get
            Return Me.psecondStdLat
        End Get
        Set
            Me.psecondStdLat = Value
            Me.psecondStdLatSpecified = true
        End Set
        End Property

    End Class

End Namespace
