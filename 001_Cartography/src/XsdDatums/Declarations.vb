' Holds the datums schema namespace constant, compiled only when _ExcludeParentSchema is not 1.
#If _ExcludeParentSchema <> 1 Then
Namespace XsdDatums
Public Module Declarations
  Public Const SchemaVersion = "http://www.belrifen.it/xsd/datums/1/1"
End Module
End Namespace
#End If
