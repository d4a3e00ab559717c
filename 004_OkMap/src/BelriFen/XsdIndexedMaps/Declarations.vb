' Declares a single constant string; because it is Const, its value is compiled into the code that
' reads it.
Option Strict On
Option Explicit On
Option Infer Off

Namespace BelriFen.XsdIndexedMaps

    ''' <summary>Archivio dei metadati delle carte.</summary>
    Public Module Declarations
        Public Const SchemaVersion As String = "http://www.geosoftware.example/xsd/indexedMaps/1/1"
    End Module

End Namespace
