' Declares a SchemaVersion constant and the type enum, whose way, node and relation members map
' through XmlEnum to the same XML text.
Imports System.Xml.Serialization
#If _ExcludeParentSchema <> 1 Then
Namespace XsdOsm
	Public Module Declarations
		Public Const SchemaVersion = ""
	End Module
	<System.SerializableAttribute()> _
	Public Enum type
		<XmlEnum(Name:="way")> way
		<XmlEnum(Name:="node")> node
		<XmlEnum(Name:="relation")> relation
	End Enum
End Namespace
#End If
