''' <summary>
''' Keeps a shared history of coordinates that pass through the system clipboard as
''' "latitude;longitude" text in degrees. Copying a coordinate writes the text and records the
''' coordinate. Reading the history first tries to parse the current clipboard text, so coordinates
''' copied elsewhere also join. Both paths skip a coordinate equal to the newest entry when rounded
''' to ten decimals in radians, and drop the oldest entry past twenty.
''' </summary>
Public Class CoordinateClipboard
    Friend Const cMaxHistory As Integer = 20
    Private Const cCoordNumDec As Integer = 10
    ''' <summary>
    ''' The newest entry is last, and the list is shared by every caller.
    ''' </summary>
    Private Shared ReadOnly gClipboardHistory As New List(Of GeoCoordRad)
    Public Shared Sub ClearHistoryCoordinates()
        Clipboard.Clear()
        gClipboardHistory.Clear()
    End Sub
    Public Shared Sub SetHistoryCoordinates(geoCoordRadStd As GeoCoordRad, decimalDeg As Integer)
        Clipboard.SetText(GetClipboardCoordinatesString(geoCoordRadStd, decimalDeg))

        ' The coordinate is appended first and removed again if it matches the previous entry, so
        ' repeated copies of one point leave a single entry.
        gClipboardHistory.Add(geoCoordRadStd)
        Dim nLast = gClipboardHistory.Count - 2
        If gClipboardHistory.Count > 1 AndAlso Math.Round(gClipboardHistory(nLast).Latitude, cCoordNumDec) = Math.Round(geoCoordRadStd.Latitude, cCoordNumDec) AndAlso Math.Round(gClipboardHistory(nLast).Longitude, cCoordNumDec) = Math.Round(geoCoordRadStd.Longitude, cCoordNumDec) Then
            gClipboardHistory.RemoveAt(gClipboardHistory.Count - 1)
        End If
        If gClipboardHistory.Count > cMaxHistory Then
            gClipboardHistory.RemoveAt(0)
        End If
    End Sub
    Public Shared Function GetdHistoryCoordinates() As List(Of GeoCoordRad)

        If Clipboard.ContainsText Then
            Dim aText = Clipboard.GetText.Split(CChar(";"))
            ' Text without exactly one semicolon is ignored, and a field that fails Double.Parse
            ' is caught below, so both leave the history unchanged.
            If aText.Length = 2 Then
                Try
                    Dim geoCoordRad As New GeoCoordRad(DegToRad(Double.Parse(aText(1))), DegToRad(Double.Parse(aText(0))), 0)
                    Dim nLast = gClipboardHistory.Count - 1
                    If gClipboardHistory.Count = 0 OrElse Math.Round(gClipboardHistory(nLast).Latitude, cCoordNumDec) <> Math.Round(geoCoordRad.Latitude, cCoordNumDec) OrElse Math.Round(gClipboardHistory(nLast).Longitude, cCoordNumDec) <> Math.Round(geoCoordRad.Longitude, cCoordNumDec) Then
                        gClipboardHistory.Add(geoCoordRad)
                        If gClipboardHistory.Count > cMaxHistory Then
                            gClipboardHistory.RemoveAt(0)
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
        ' This returns the live shared list, not a copy.
        Return gClipboardHistory
    End Function
    Public Shared Function GetdHistoryCoordinatesString(decimalDeg As Integer) As List(Of String)
        Dim geoCoordRadList As New List(Of String)
        For Each geoCoordRad In gClipboardHistory
            Dim text = GetClipboardCoordinatesString(geoCoordRad, decimalDeg)
            geoCoordRadList.Add(text)
        Next
        Return geoCoordRadList
    End Function
    Public Shared Function GetClipboardCoordinatesString(geoCoordRad As GeoCoordRad, decimalDeg As Integer) As String
        ' Each value is rounded after conversion to degrees, so a latitude of 0.5 rad with
        ' decimalDeg 2 gives 28.65.
        Return Math.Round(RadToDeg(geoCoordRad.Latitude), decimalDeg).ToString & ";" & Math.Round(RadToDeg(geoCoordRad.Longitude), decimalDeg).ToString
    End Function
End Class
