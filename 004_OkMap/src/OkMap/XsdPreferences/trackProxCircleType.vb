' Holds the trackProxCircleType settings for XmlSerializer: a width in meters and a fill style
' taken from the GPX style schema. Both child elements are namespace-qualified. widthMeters sits
' in the preferences namespace, while fill is written in the GPX style namespace. Code uses the
' XmlIgnore properties, and the serializer uses the p-prefixed fields.
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports Cartography
Imports Cartography.XsdGpxStyle

Namespace OkMap.XsdPreferences

#Region "Track"

<Serializable()>
<XmlType(TypeName:="trackProxCircleType", Namespace:="http://www.mapschemas.example/xsd/preferences/1/1")>
<System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
Public Class trackProxCircleType

    <XmlIgnore()> Public Property widthMeters As Decimal
        Get
            Return pwidthMeters
        End Get
        Set(ByVal value As Decimal)
            pwidthMeters = value
            ' Marks the width as set so it is serialized; a value of 0 assigned here is still
            ' written.
            pwidthMetersSpecified = True
        End Set
    End Property
    <XmlElement(ElementName:="widthMeters", Form:=XmlSchemaForm.Qualified, IsNullable:=False, DataType:="decimal", Namespace:="http://www.mapschemas.example/xsd/preferences/1/1")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pwidthMeters As Decimal
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pwidthMetersSpecified As Boolean

    <XmlIgnore()> Public Property fill As Cartography.XsdGpxStyle.fill
        Get
            ' Created on first read so callers can set fill details directly. Until then pfill is
            ' Nothing and no fill element is written.
            If pfill Is Nothing Then pfill = New Cartography.XsdGpxStyle.fill
            Return pfill
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.fill)
            pfill = value
        End Set
    End Property
    <XmlElement(ElementName:="fill", Form:=XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(Cartography.XsdGpxStyle.fill), Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pfill As Cartography.XsdGpxStyle.fill

End Class

#End Region

End Namespace
