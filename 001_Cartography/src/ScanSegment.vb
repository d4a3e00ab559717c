Imports Cartography.FunctionsCoord

''' <summary>
''' Un segmento di scan.
''' </summary>
Public Structure ScanSegment

    ''' <summary>
    ''' Start is the left end whenever GetScanSegment produces the segment.
    ''' </summary>
    Public Start As CartMeters
    Public [End] As CartMeters

    Public Sub New(start As CartMeters, [end] As CartMeters)
        Me.Start = start
        Me.End = [end]
    End Sub

End Structure
