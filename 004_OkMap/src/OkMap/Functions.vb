' Looks up a map server by exact, case-sensitive name in a deserialized server list, scanning in
' order and returning the first match or Nothing when none matches.
Imports OkMap

Namespace OkMap
Public Module Functions

    Public Function GetMapServer(ByVal mapsServers As XsdMapsServers.mapsServers, ByVal name As String) As XsdMapsServers.mapsServerType
        For i As Integer = 0 To mapsServers.mapsServerCollection.Count - 1
            If mapsServers.mapsServerCollection.Item(i).name = name Then
                Return mapsServers.mapsServerCollection.Item(i)
            End If
        Next
        Return Nothing
    End Function

End Module
End Namespace
