' Combines toponym-free photo sets and computes the overall latitude/longitude extent of the photo
' files held in App.gPhotos. MergeFilePhotos appends one set's entries onto another. Both bounds
' functions follow one pattern. They start from inverted sentinel limits, widen them with each
' file's box from GetPhotoBounds or GetPhotoSelectedBounds, and return Nothing when no file
' widened them.
Imports System.Drawing
Imports WinForm
Imports Cartography

Module FunctionsPhoFiles

    ''' <summary>
    ''' Appends each entry of lPhoto2 to lPhoto1 in index order, so lPhoto1 itself is changed and
    ''' handed back rather than a new set being built.
    ''' </summary>
    Friend Function MergeFilePhotos(ByVal lPhoto1 As XsdPhotos.photos, ByVal lPhoto2 As XsdPhotos.photos) As XsdPhotos.photos
        Try
            For I As Integer = 0 To lPhoto2.photoCollection.Count - 1
                lPhoto1.photoCollection.Add(lPhoto2.photoCollection.Item(I))
            Next
            Return lPhoto1
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#Region " GetFilePhotosBounds "

    Public Function GetFilePhotosBounds() As BoundsType
        Dim lBoundFinal As New BoundsType
        Dim lBoundCurrent As BoundsType
        Dim lFc As Integer
        ' Maxima start at Decimal.MinValue and minima at Decimal.MaxValue, so the first real file
        ' box replaces all four limits through the comparisons below.
        lBoundFinal.maxlat = Decimal.MinValue : lBoundFinal.minlat = Decimal.MaxValue : lBoundFinal.maxlon = Decimal.MinValue : lBoundFinal.minlon = Decimal.MaxValue
        For lFc = 0 To App.gPhotos.photoFileCollection.Count - 1
            lBoundCurrent = GetPhotoBounds(App.gPhotos.photoFileCollection.Item(lFc).photos)
            ' Files whose photos yield no box are skipped. Example: file boxes with latitude
            ' 10..20 and 15..30 widen the final latitude range to 10..30.
            If Not IsNothing(lBoundCurrent) Then
                If lBoundCurrent.maxlat > lBoundFinal.maxlat Then lBoundFinal.maxlat = lBoundCurrent.maxlat
                If lBoundCurrent.minlat < lBoundFinal.minlat Then lBoundFinal.minlat = lBoundCurrent.minlat
                If lBoundCurrent.maxlon > lBoundFinal.maxlon Then lBoundFinal.maxlon = lBoundCurrent.maxlon
                If lBoundCurrent.minlon < lBoundFinal.minlon Then lBoundFinal.minlon = lBoundCurrent.minlon
            End If
        Next
        ' A sentinel still in place means no file contributed a box, as with an empty collection,
        ' so Nothing is returned instead of the inverted limits.
        If lBoundFinal.maxlat = Decimal.MinValue Or _
                lBoundFinal.minlat = Decimal.MaxValue Or _
                lBoundFinal.maxlon = Decimal.MinValue Or _
                lBoundFinal.minlon = Decimal.MaxValue Then
            lBoundFinal = Nothing
        End If
        Return lBoundFinal
    End Function

#End Region

#Region " GetFilePhotosSelectedBounds "

    Public Function GetFilePhotosSelectedBounds() As BoundsType
        Dim lBoundFinal As New BoundsType
        Dim lBoundCurrent As BoundsType
        Dim lFc As Integer
        lBoundFinal.maxlat = Decimal.MinValue : lBoundFinal.minlat = Decimal.MaxValue : lBoundFinal.maxlon = Decimal.MinValue : lBoundFinal.minlon = Decimal.MaxValue
        For lFc = 0 To App.gPhotos.photoFileCollection.Count - 1
            ' This is the same union as GetFilePhotosBounds, but each file contributes only the
            ' box of its selected photos.
            lBoundCurrent = GetPhotoSelectedBounds(App.gPhotos.photoFileCollection.Item(lFc).photos)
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
            ' When no file has a selected photo with a box, the result is Nothing, and callers
            ' must check for it before reading the limits.
            lBoundFinal = Nothing
        End If
        Return lBoundFinal
    End Function

#End Region

End Module
