' Declares the schema namespace constant and fileTypeType, whose XmlEnum names fix the XML text of
' its two members as directory and file.
Imports System.Xml.Schema
Imports System.Xml.Serialization
#If _ExcludeParentSchema <> 1 Then
Namespace XsdDemFtpFiles
Public Module Declarations
  Public Const SchemaVersion = "http://www.belrifen.it/xsd/demFtpFiles/1/1"
End Module
<System.SerializableAttribute()> _
Public Enum fileTypeType
  <XmlEnum(Name:="directory")> directory
  <XmlEnum(Name:="file")> file
End Enum
End Namespace
#End If
