' Holds this namespace's schema string constant, compiled only when _ExcludeParentSchema is not 1.
#If _ExcludeParentSchema <> 1 Then
Namespace XsdOpenStreetMapFeatures
Public Module Declarations
    Public Const SchemaVersion = "http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"
End Module
End Namespace
#End If
