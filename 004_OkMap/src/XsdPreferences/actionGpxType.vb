Option Explicit On
Option Strict On

Namespace XsdPreferences
''' <summary>
''' Names of the values gpx.actionGpx holds (it is stored as its number), in the order of the
''' preferences combo: 0 VectorOnly, 1 Map, 2 None.
''' </summary>
Public Enum actionGpxType
    VectorOnly = 0
    Map = 1
    None = 2
End Enum
End Namespace
