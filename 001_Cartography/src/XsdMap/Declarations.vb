' Holds this namespace's schema constant, kept separate from the SchemaVersion in XsdMap11.
Imports System.Xml.Schema
Imports System.Xml.Serialization
#If _ExcludeParentSchema <> 1 Then
Namespace XsdMap
Public Module Declarations
	Public Const SchemaVersion = "http://www.belrifen.it/xsd/map/2/1"
End Module
End Namespace
#End If
