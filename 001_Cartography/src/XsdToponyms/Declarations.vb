' Holds the toponyms schema namespace constant that the toponym classes' namespace literals
' repeat.
#If _ExcludeParentSchema <> 1 Then
Namespace XsdToponyms
    Public Module Declarations
        Public Const SchemaVersion = "http://www.belrifen.it/xsd/toponyms/1/1"
    End Module
End Namespace
#End If
