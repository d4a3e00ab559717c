Namespace XsdGpx
    ''' <summary>
    ''' Root gpx element in the GPX 1.1 namespace. Serialize and deserialize files through this
    ''' class.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlRootAttribute(ElementName:="gpx", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1")> _
    Public Class gpx
        Inherits gpxType
        'NOTA: per questi metodi o proprietà, guardare anche gpxType
    End Class
End Namespace
