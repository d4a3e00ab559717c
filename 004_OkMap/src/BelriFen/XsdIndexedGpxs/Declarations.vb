Option Strict On
Option Explicit On
Option Infer Off

Namespace BelriFen.XsdIndexedGpxs

    ''' <summary>Archivio dei metadati dei percorsi gps trasferiti.</summary>
    Public Module Declarations
        ''' <summary>
        ''' Namespace URI of these documents; any change makes it a different XML namespace.
        ''' </summary>
        Public Const SchemaVersion As String = "http://www.geosoftware.example/xsd/indexedGpxs/1/1"
    End Module

End Namespace
