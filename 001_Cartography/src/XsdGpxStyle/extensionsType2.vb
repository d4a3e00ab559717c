' Defines a serializable XML type in the GPX style namespace whose only content is arbitrary child
' elements, kept unparsed.
Imports System.Xml.Serialization

Namespace XsdGpxStyle

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/gpx_style/0/2", TypeName:="extensionsType2"), _
     System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsType2

        ''' <summary>
        ''' XmlSerializer puts every unmapped child element here on read and writes them back
        ''' unchanged on write.
        ''' </summary>
        <XmlAnyElement()> _
        Public Any() As System.Xml.XmlElement

    End Class

End Namespace
