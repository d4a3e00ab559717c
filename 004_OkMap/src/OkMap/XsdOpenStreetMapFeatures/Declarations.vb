' Publishes the namespace string used by OpenStreetMap feature schema documents.
Namespace OkMap.XsdOpenStreetMapFeatures

Public Module Declarations

    Public Const SchemaVersion As String = "http://www.mapschemas.example/xsd/openStreetMapFeatures/1/1"

End Module

End Namespace
