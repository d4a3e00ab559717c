' Holds the XsdMap11 schema namespace constant, separate from the SchemaVersion in XsdMap.
Imports System.Xml.Schema
Imports System.Xml.Serialization
#If _ExcludeParentSchema <> 1 Then
Namespace XsdMap11
Public Module Declarations
  Public Const SchemaVersion = "http://www.belrifen.it/xsd/map/1/1"
End Module
End Namespace
#End If
