' Merges toponym sets and computes the combined latitude/longitude extent of the toponym files in
' App.gToponyms. MergeFileToponyms appends the second set's entries to the first. The two bounds
' functions fold each file's box, from GetToponymBounds or GetToponymSelectedBounds, into a
' running box seeded with inverted limits. They return Nothing when no file supplied a box.
Imports System.Drawing
Imports WinForm
Imports Cartography


Module FunctionsTopFiles

    ''' <summary>
    ''' Copies the entries of lToponym2 onto the end of lToponym1 one by one, mutating and returning
    ''' lToponym1. Entries already in lToponym1 are not checked, so duplicates are kept.
    ''' </summary>
    Friend Function MergeFileToponyms(ByVal lToponym1 As XsdToponyms.toponyms, ByVal lToponym2 As XsdToponyms.toponyms) As XsdToponyms.toponyms
        Try
            For I As Integer = 0 To lToponym2.toponymCollection.Count - 1
                lToponym1.toponymCollection.Add(lToponym2.toponymCollection.Item(I))
            Next
            Return lToponym1
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#Region " GetFileToponymsBounds "

    Public Function GetFileToponymsBounds() As BoundsType
        Dim lBoundFinal As New BoundsType
        Dim lBoundCurrent As BoundsType
        Dim lFc As Integer
        ' Maxima are seeded with Decimal.MinValue and minima with Decimal.MaxValue so that any
        ' real coordinate compares past them on the first file.
        lBoundFinal.maxlat = Decimal.MinValue : lBoundFinal.minlat = Decimal.MaxValue : lBoundFinal.maxlon = Decimal.MinValue : lBoundFinal.minlon = Decimal.MaxValue
        For lFc = 0 To App.gToponyms.toponymFileCollection.Count - 1
            lBoundCurrent = GetToponymBounds(App.gToponyms.toponymFileCollection.Item(lFc).toponyms)
            ' Only files that produce a box take part. Example: longitudes 5..8 and 2..6 widen the
            ' result to 2..8.
            If Not IsNothing(lBoundCurrent) Then
                If lBoundCurrent.maxlat > lBoundFinal.maxlat Then lBoundFinal.maxlat = lBoundCurrent.maxlat
                If lBoundCurrent.minlat < lBoundFinal.minlat Then lBoundFinal.minlat = lBoundCurrent.minlat
                If lBoundCurrent.maxlon > lBoundFinal.maxlon Then lBoundFinal.maxlon = lBoundCurrent.maxlon
                If lBoundCurrent.minlon < lBoundFinal.minlon Then lBoundFinal.minlon = lBoundCurrent.minlon
            End If
        Next
        ' If any limit still holds its seed value, no file contributed, for instance when there
        ' are no toponym files, and Nothing replaces the meaningless inverted box.
        If lBoundFinal.maxlat = Decimal.MinValue Or _
                lBoundFinal.minlat = Decimal.MaxValue Or _
                lBoundFinal.maxlon = Decimal.MinValue Or _
                lBoundFinal.minlon = Decimal.MaxValue Then
            lBoundFinal = Nothing
        End If
        Return lBoundFinal
    End Function

#End Region

#Region " GetFileToponymsSelectedBounds "

    Public Function GetFileToponymsSelectedBounds() As BoundsType
        Dim lBoundFinal As New BoundsType
        Dim lBoundCurrent As BoundsType
        Dim lFc As Integer
        lBoundFinal.maxlat = Decimal.MinValue : lBoundFinal.minlat = Decimal.MaxValue : lBoundFinal.maxlon = Decimal.MinValue : lBoundFinal.minlon = Decimal.MaxValue
        For lFc = 0 To App.gToponyms.toponymFileCollection.Count - 1
            ' Each file contributes only the extent of its selected toponyms, which are combined
            ' the same way as in GetFileToponymsBounds.
            lBoundCurrent = GetToponymSelectedBounds(App.gToponyms.toponymFileCollection.Item(lFc).toponyms)
            If Not IsNothing(lBoundCurrent) Then
                If lBoundCurrent.maxlat > lBoundFinal.maxlat Then lBoundFinal.maxlat = lBoundCurrent.maxlat
                If lBoundCurrent.minlat < lBoundFinal.minlat Then lBoundFinal.minlat = lBoundCurrent.minlat
                If lBoundCurrent.maxlon > lBoundFinal.maxlon Then lBoundFinal.maxlon = lBoundCurrent.maxlon
                If lBoundCurrent.minlon < lBoundFinal.minlon Then lBoundFinal.minlon = lBoundCurrent.minlon
            End If
        Next
        If lBoundFinal.maxlat = Decimal.MinValue Or _
                lBoundFinal.minlat = Decimal.MaxValue Or _
                lBoundFinal.maxlon = Decimal.MinValue Or _
                lBoundFinal.minlon = Decimal.MaxValue Then
            ' When no toponym is selected in any file, the result is Nothing rather than a box.
            lBoundFinal = Nothing
        End If
        Return lBoundFinal
    End Function

#End Region

End Module
