' Holds a latitude and longitude rectangle that XmlSerializer reads from and writes to four
' decimal attributes: minlat, minlon, maxlat and maxlon. Each value lives in a public field paired
' with a Boolean Specified field. The serializer writes an attribute only when its flag is True,
' and it sets the flag itself when it reads that attribute. The public properties are hidden from
' the serializer, so that assigning a value through them also raises its flag.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="boundsType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class boundsType
        Inherits Object

        ''' <summary>
        ''' The serializer binds to this field. Assigning the field directly leaves pminlatSpecified
        ''' untouched, so the attribute stays out of the output until the flag is set.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute("minlat", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pminlat As System.Decimal

        ''' <summary>
        ''' This follows the serializer's name-plus-Specified pattern for pminlat. It starts False,
        ''' so a new bounds object writes no minlat even though pminlat holds 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pminlatSpecified As System.Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("minlon", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pminlon As System.Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pminlonSpecified As System.Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("maxlat", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmaxlat As System.Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmaxlatSpecified As System.Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("maxlon", DataType:="decimal"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmaxlon As System.Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmaxlonSpecified As System.Boolean

        ''' <summary>
        ''' The serializer ignores this property so the attribute is not emitted twice. Because the
        ''' setter raises the flag, bounds.minlat = 0 still writes minlat="0".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property minlat() As System.Decimal
            Get
                Return Me.pminlat
            End Get
            Set(ByVal Value As System.Decimal)
                Me.pminlat = Value
                Me.pminlatSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property minlon() As System.Decimal
            Get
                Return Me.pminlon
            End Get
            Set(ByVal Value As System.Decimal)
                Me.pminlon = Value
                Me.pminlonSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Values are stored with no range or ordering check, so a maxlat below minlat is written
        ''' as given.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property maxlat() As System.Decimal
            Get
                Return Me.pmaxlat
            End Get
            Set(ByVal Value As System.Decimal)
                Me.pmaxlat = Value
                Me.pmaxlatSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property maxlon() As System.Decimal
            Get
                Return Me.pmaxlon
            End Get
            Set(ByVal Value As System.Decimal)
                Me.pmaxlon = Value
                Me.pmaxlonSpecified = True
            End Set
        End Property
    End Class


End Namespace
