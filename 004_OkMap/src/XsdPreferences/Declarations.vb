' Exposes one constant, SchemaVersion, the XML namespace string for preferences documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdPreferences
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/preferences/1/1"
End Module
End Namespace
