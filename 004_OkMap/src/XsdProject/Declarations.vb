' Exposes one constant, SchemaVersion, the XML namespace string for project documents.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdProject
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/project/1/1"
End Module
End Namespace
