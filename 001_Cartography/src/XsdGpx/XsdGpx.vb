' Holds the schema namespace constant and fixType, whose XmlEnum names let members such as n2d
' read and write as the text 2d.
Imports System.Xml.Schema
Imports System.Xml.Serialization
#If _ExcludeParentSchema <> 1 Then
Namespace XsdGpx
Public Module Declarations
	Public Const SchemaVersion = "http://www.topografix.com/GPX/1/1"
End Module
<System.SerializableAttribute()> _
Public Enum fixType
	<XmlEnum(Name:="none")> none
	''' <summary>
	''' The n prefix is there because a VB identifier can't start with a digit; XmlEnum keeps the
	''' XML value as 2d.
	''' </summary>
	<XmlEnum(Name:="2d")> n2d
	<XmlEnum(Name:="3d")> n3d
	<XmlEnum(Name:="dgps")> dgps
	<XmlEnum(Name:="pps")> pps
End Enum

End Namespace
#End If
