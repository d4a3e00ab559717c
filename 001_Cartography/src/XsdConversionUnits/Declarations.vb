' Holds this namespace's schema string constant, compiled only when _ExcludeParentSchema is not 1.
#If _ExcludeParentSchema <> 1 Then
Namespace XsdConversionUnits
Public Module Declarations
    Public Const SchemaVersion = "http://www.belrifen.it/xsd/conversionUnits/1/1"
End Module
End Namespace
#End If
