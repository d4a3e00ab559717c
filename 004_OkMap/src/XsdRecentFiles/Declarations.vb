' Holds SchemaVersion, the XML namespace string that recentFiles.vb also writes literally in its
' attributes.
Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdRecentFiles
Public Module Declarations
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/recentFiles/1/1"
End Module
End Namespace
