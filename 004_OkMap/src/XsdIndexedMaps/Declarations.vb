' Exposes one constant, SchemaVersion, the XML namespace string for indexedMaps documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdIndexedMaps
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/indexedMaps/2/1"
End Module
End Namespace
