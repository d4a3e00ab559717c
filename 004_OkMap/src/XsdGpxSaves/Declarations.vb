' Exposes one constant, SchemaVersion, the XML namespace string for gpxSaves documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdGpxSaves
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/gpxSaves/1/1"
End Module
End Namespace
