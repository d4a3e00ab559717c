Option Strict On
Option Explicit On

Imports Cartography

' App members that the map window's code uses and no file holds, written from their callers.
Partial Module App

    ''' <summary>
    ''' The links of a map object from a "|"-joined text (EncodeMapLinks), as DecodeGpxLinks does
    ''' for GPS data.
    ''' </summary>
    Friend Function DecodeMapLinks(ByVal links As String) As XsdMap.linkTypeCollection
        Dim lCollection As New XsdMap.linkTypeCollection
        For Each lHref As String In If(links, "").Split("|"c)
            If lHref = "" Then Continue For
            Dim lLink As New XsdMap.linkType
            lLink.href = lHref
            lCollection.Add(lLink)
        Next
        Return lCollection
    End Function

End Module
