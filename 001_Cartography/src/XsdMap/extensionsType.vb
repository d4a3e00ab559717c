' Extension element of the map format: XmlAnyElement collects every child element no member maps,
' so unknown extensions are kept across reading and writing.
Namespace XsdMap
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsType

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

End Namespace
