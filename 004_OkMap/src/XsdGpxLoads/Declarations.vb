' Exposes one constant, SchemaVersion, the XML namespace string for gpxLoads documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdGpxLoads
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/gpxLoads/1/1"
End Module
End Namespace
