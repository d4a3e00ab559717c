' Declares only the SchemaVersion constant, readable wherever this namespace is imported.
Option Strict On
Option Explicit On
Option Infer Off

Namespace BelriFen.XsdGpxLoads

    Public Module Declarations
        Public Const SchemaVersion As String = "http://www.geosoftware.example/xsd/gpxLoads/1/1"
    End Module

End Namespace
