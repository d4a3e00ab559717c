' Exposes one constant, SchemaVersion, the XML namespace string for indexedGpxs documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdIndexedGpxs
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/indexedGpxs/1/1"
End Module
End Namespace
