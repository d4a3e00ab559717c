' Exposes one constant, SchemaVersion, the XML namespace string for mapsServers documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdMapsServers
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/mapsServers/1/1"
End Module
End Namespace
