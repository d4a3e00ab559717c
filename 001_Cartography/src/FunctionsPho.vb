' Finds the first selected photo and computes latitude/longitude bounding boxes over a photos
' collection, either for every photo or only for selected ones. Both bounds functions seed the max
' fields with Decimal.MinValue and the min fields with Decimal.MaxValue, so the first photo
' compared replaces them. If any sentinel is still in place after the loop, no photo was counted
' and Nothing is returned.
Imports Cartography.XsdPhotos

Public Module FunctionsPho
    ''' <summary>
    ''' Holds the index of the selected photo. The constructor sets -1, so callers can test for -1
    ''' to mean no selection.
    ''' </summary>
    Public Class SelectedPhoto
        Public iPho As Integer

        Public Sub New()
            iPho = -1
        End Sub
    End Class

    ''' <summary>
    ''' Stops at the first photo whose selected converts to True, so any later selections are
    ''' ignored. An empty collection leaves the index at -1.
    ''' </summary>
    Public Function GetSelectedPhotoNum(ByVal Photo As photos) As SelectedPhoto
        Dim Selected As New SelectedPhoto
        For num = 0 To Photo.photoCollection.Count - 1
            If CBool(Photo.photoCollection(num).selected) = True Then
                Selected.iPho = num
                Exit For
            End If
        Next
        Return Selected
    End Function


    Public Function GetPhotoBounds(ByVal pho As photos) As BoundsType

        Dim iMap As BoundsType
        iMap = New BoundsType()
        iMap.maxlat = Decimal.MinValue 'first comparison is >
        iMap.minlat = Decimal.MaxValue 'first comparison is <
        iMap.maxlon = Decimal.MinValue 'first comparison is >
        iMap.minlon = Decimal.MaxValue 'first comparison is <
        ' Each photo can widen all four edges. For example, latitudes 45.3 and then 45.1 give
        ' maxlat 45.3 and minlat 45.1.
        For num = 0 To pho.photoCollection.Count - 1
            If (pho.photoCollection(num).lat > iMap.maxlat) Then
                iMap.maxlat = pho.photoCollection(num).lat
            End If
            If (pho.photoCollection(num).lat < iMap.minlat) Then
                iMap.minlat = pho.photoCollection(num).lat
            End If
            If (pho.photoCollection(num).lon > iMap.maxlon) Then
                iMap.maxlon = pho.photoCollection(num).lon
            End If
            If (pho.photoCollection(num).lon < iMap.minlon) Then
                iMap.minlon = pho.photoCollection(num).lon
            End If
        Next

        'Check if at least one point was within bounds
        If iMap.maxlat = Decimal.MinValue Or iMap.minlat = Decimal.MaxValue Or iMap.maxlon = Decimal.MinValue Or iMap.minlon = Decimal.MaxValue Then
            ' This happens for an empty collection, because the seeds then stay untouched.
            iMap = Nothing
        End If
        Return iMap
    End Function

    Public Function GetPhotoSelectedBounds(ByVal pho As photos) As BoundsType

        Dim iMap As BoundsType
        iMap = New BoundsType()
        iMap.maxlat = Decimal.MinValue 'first comparison is >
        iMap.minlat = Decimal.MaxValue 'first comparison is <
        iMap.maxlon = Decimal.MinValue 'first comparison is >
        iMap.minlon = Decimal.MaxValue 'first comparison is <
        For num = 0 To pho.photoCollection.Count - 1
            ' Only selected photos count here. If none is selected, the sentinels survive and the
            ' function returns Nothing.
            If pho.photoCollection(num).selected Then
                If (pho.photoCollection(num).lat > iMap.maxlat) Then
                    iMap.maxlat = pho.photoCollection(num).lat
                End If
                If (pho.photoCollection(num).lat < iMap.minlat) Then
                    iMap.minlat = pho.photoCollection(num).lat
                End If
                If (pho.photoCollection(num).lon > iMap.maxlon) Then
                    iMap.maxlon = pho.photoCollection(num).lon
                End If
                If (pho.photoCollection(num).lon < iMap.minlon) Then
                    iMap.minlon = pho.photoCollection(num).lon
                End If
            End If
        Next

        'Check if at least one point was within bounds
        If iMap.maxlat = Decimal.MinValue Or iMap.minlat = Decimal.MaxValue Or iMap.maxlon = Decimal.MinValue Or iMap.minlon = Decimal.MaxValue Then
            iMap = Nothing
        End If
        Return iMap
    End Function

End Module
