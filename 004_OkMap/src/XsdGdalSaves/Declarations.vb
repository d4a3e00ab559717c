' Exposes one constant, SchemaVersion, the XML namespace string for gdalSaves documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdGdalSaves
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/gdalSaves/1/1"
End Module
End Namespace
