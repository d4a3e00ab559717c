' Exposes one constant, SchemaVersion, the XML namespace string for gpss documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdGpss
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/gpss/1/1"
End Module
End Namespace
