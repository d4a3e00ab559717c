' Holds the track point extension schema namespace constant, compiled only when
' _ExcludeParentSchema is not 1.
#If _ExcludeParentSchema <> 1 Then
Namespace XsdTrackPointExtension
Public Module Declarations
    Public Const SchemaVersion = "http://www.garmin.com/xmlschemas/TrackPointExtension/v2"
End Module
End Namespace
#End If
