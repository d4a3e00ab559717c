' Models a GPX point with decimal lat and lon attributes and optional ele and time child elements
' for XmlSerializer. Each value-typed field has a Boolean Specified partner that decides whether
' the value is written. The properties, hidden from the serializer, set the value and raise that
' flag together. The time is kept in local time, and timeUtc converts on the way in and on the way
' out.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="ptType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ptType
        Inherits Object

        ''' <summary>
        ''' lat and lon also use the Specified pattern, so a point built with New and given no
        ''' coordinates serializes without either attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("lat", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plat As System.Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public platSpecified As System.Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("lon", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plon As System.Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plonSpecified As System.Boolean

        <System.Xml.Serialization.XmlElementAttribute("ele", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pele As System.Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public peleSpecified As System.Boolean

        ''' <summary>
        ''' This starts at the moment of construction, but ptimeSpecified starts False, so no time
        ''' element is written unless time or timeUtc is set. After reading input that has no time
        ''' element, this field still holds the moment the object was built.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("time", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptime As System.DateTime = System.DateTime.Now

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As System.Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property lat() As System.Decimal
            Get
                Return Me.plat
            End Get
            Set(ByVal Value As System.Decimal)
                Me.plat = Value
                Me.platSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property lon() As System.Decimal
            Get
                Return Me.plon
            End Get
            Set(ByVal Value As System.Decimal)
                Me.plon = Value
                Me.plonSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' ele is an element rather than an attribute, but it follows the same flag rule: a point
        ''' at sea level needs ele = 0 set through this property to write &lt;ele&gt;0&lt;/ele&gt;.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ele() As System.Decimal
            Get
                Return Me.pele
            End Get
            Set(ByVal Value As System.Decimal)
                Me.pele = Value
                Me.peleSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property time() As System.DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal Value As System.DateTime)
                Me.ptime = Value
                Me.ptimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' This converts through local time. In a zone at UTC+2, assigning 10:00 UTC stores 12:00
        ''' local, and reading returns 10:00 UTC again. Under DateTime rules, a value of Unspecified
        ''' kind is taken as UTC by the setter and as local by the getter.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property timeUtc() As System.DateTime
            Get
                Return Me.ptime.ToUniversalTime()
            End Get
            Set(ByVal Value As System.DateTime)
                Me.ptime = Value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property

    End Class


End Namespace
