' Exposes one constant, SchemaVersion, the XML namespace string for openStreetMapPrefs documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdOpenStreetMapPrefs
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/openStreetMapPrefs/1/1"
End Module
End Namespace
