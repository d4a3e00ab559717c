Option Explicit On
Option Strict On

Imports Cartography.XsdTypes
Imports System.Xml.Serialization

Namespace XsdRibbonSettings
Public Module Declarations
    ''' <summary>
    ''' The namespace URI for ribbonSettings, with the version embedded in its path.
    ''' </summary>
    Public Const SchemaVersion As String = "http://www.belrifen.it/xsd/ribbonSettings/1/1"
End Module
End Namespace
