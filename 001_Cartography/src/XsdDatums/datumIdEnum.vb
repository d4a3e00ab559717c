Namespace XsdDatums

    ''' <summary>
    ''' idDatum values the code names; 6326 is WGS 84, the datum of GPX and OSM data.
    ''' </summary>
    Public Enum datumIdEnum
        WGS_84 = 6326
    End Enum

End Namespace
