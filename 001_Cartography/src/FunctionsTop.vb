' Finds selections, bounding boxes and free numeric names in a toponym collection. Every function
' walks toponymCollection by index and reads the selected, lat, lon or name members of each item.
' The bounds functions return Nothing when no item is counted, so callers must check for it. The
' number function ignores names that are not numeric.
Option Strict Off
Option Explicit On
Public Module FunctionsTop
    ''' <summary>
    ''' Holds an index into toponymCollection. The constructor sets it to -1, which means nothing is
    ''' selected, so callers must test for -1 before they use it as an index.
    ''' </summary>
    Public Class SelectedToponym
        Public iTop As Integer
        Public Sub New()
            Me.iTop = -1
        End Sub
    End Class

#Region "Toponyms"
    ''' <summary>
    ''' Returns only the first selected item, because the loop exits at the first match. If the
    ''' collection is empty or nothing is selected, iTop stays at -1.
    ''' </summary>
    Public Function GetSelectedToponymNum(ByVal toponym As XsdToponyms.toponyms) As SelectedToponym
        Dim stop1 As New SelectedToponym
        With toponym
            Dim i As Integer
            For i = 0 To .toponymCollection.Count - 1
                If .toponymCollection.Item(i).selected Then
                    stop1.iTop = i
                    Exit For
                End If
            Next i
        End With
        Return stop1
    End Function
    Public Function GetToponymBounds(ByVal top As XsdToponyms.toponyms) As BoundsType
        Dim b As New BoundsType
        ' Each value starts at the opposite extreme, so the first toponym visited overwrites both
        ' the minimum and the maximum.
        b.maxlat = Decimal.MinValue : b.minlat = Decimal.MaxValue : b.maxlon = Decimal.MinValue : b.minlon = Decimal.MaxValue
        With top
            For i = 0 To .toponymCollection.Count - 1
                If .toponymCollection.Item(i).lat > b.maxlat Then b.maxlat = .toponymCollection.Item(i).lat
                If .toponymCollection.Item(i).lat < b.minlat Then b.minlat = .toponymCollection.Item(i).lat
                If .toponymCollection.Item(i).lon > b.maxlon Then b.maxlon = .toponymCollection.Item(i).lon
                If .toponymCollection.Item(i).lon < b.minlon Then b.minlon = .toponymCollection.Item(i).lon
            Next
        End With
        ' A sentinel left in place means no toponym was visited, so an empty collection yields
        ' Nothing instead of an inverted box.
        If b.maxlat = Decimal.MinValue Or b.minlat = Decimal.MaxValue Or b.maxlon = Decimal.MinValue Or b.minlon = Decimal.MaxValue Then Return Nothing
        Return b
    End Function
    Public Function GetToponymSelectedBounds(ByVal top As XsdToponyms.toponyms) As BoundsType
        Dim b As New BoundsType
        b.maxlat = Decimal.MinValue : b.minlat = Decimal.MaxValue : b.maxlon = Decimal.MinValue : b.minlon = Decimal.MaxValue
        With top
            For i = 0 To .toponymCollection.Count - 1
                If .toponymCollection.Item(i).selected Then
                    If .toponymCollection.Item(i).lat > b.maxlat Then b.maxlat = .toponymCollection.Item(i).lat
                    If .toponymCollection.Item(i).lat < b.minlat Then b.minlat = .toponymCollection.Item(i).lat
                    If .toponymCollection.Item(i).lon > b.maxlon Then b.maxlon = .toponymCollection.Item(i).lon
                    If .toponymCollection.Item(i).lon < b.minlon Then b.minlon = .toponymCollection.Item(i).lon
                End If
            Next
        End With
        ' Same rule as the full bounds, but only selected items count, so Nothing also means no
        ' item is selected.
        If b.maxlat = Decimal.MinValue Or b.minlat = Decimal.MaxValue Or b.maxlon = Decimal.MinValue Or b.minlon = Decimal.MaxValue Then Return Nothing
        Return b
    End Function
    Public Function GetNewToponymNum(ByVal top As XsdToponyms.toponyms) As Integer
        Dim names() As String = Nothing
        Dim j As Integer = -1
        With top
            For i = 0 To .toponymCollection.Count - 1
                If IsNumeric(.toponymCollection.Item(i).name) Then
                    j += 1 : ReDim Preserve names(j)
                    ' Zero-padding to 20 digits makes the string sort follow numeric order;
                    ' unpadded, "10" would sort before "9".
                    names(j) = Format(CInt(.toponymCollection.Item(i).name), "00000000000000000000")
                End If
            Next i
        End With
        ' When no name is numeric, the first free number is 1.
        If IsNothing(names) Then Return 1
        'sort array
        Array.Sort(names)
        ' Walks the sorted numbers to find the smallest gap starting at 1. For 1, 2, 4: num
        ' becomes 2, then 3, then 4 > 3 exits, giving 3. Duplicates such as 1, 1 give 2. A list
        ' starting at 5 returns 1 at once.
        Dim num As Integer = 1
        For i = 0 To names.Length - 1
            If CInt(names(i)) > num Then
                Exit For
            Else
                num = Math.Max(num, CInt(names(i)) + 1)
            End If
        Next i
        Return num
    End Function
#End Region

End Module
