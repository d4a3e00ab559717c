''' <summary>
''' Fixed integer codes, 0 through 8, for the available zoom modes.
''' </summary>
Public Enum ZoomModeEnum
    ActualSize = 0
    FullPage = 1
    PageWidth = 2
    Pages2 = 3
    Pages3 = 4
    Pages4 = 5
    Pages6 = 6
    Pages15 = 7
    Custom = 8
End Enum
