' Declares one public constant string, SchemaVersion, which code can read by module name or
' directly wherever this namespace is imported.
Option Strict On
Option Explicit On
Option Infer Off

Namespace BelriFen.XsdGdalSaves

    ''' <summary>Archivio dei metadati delle ortofoto.</summary>
    Public Module Declarations
        Public Const SchemaVersion As String = "http://www.geosoftware.example/xsd/gdalSaves/1/1"
    End Module

End Namespace
