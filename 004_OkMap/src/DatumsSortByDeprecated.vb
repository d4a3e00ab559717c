' Orders datum entries by their deprecated value, so a list sort given this comparer groups
' entries by that value.
Imports Cartography
Imports System.Collections

''' <summary>
'''  Datums List : Sort
''' </summary>
Public Class DatumsSortByDeprecated

    Implements System.Collections.IComparer


    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
                                   Implements System.Collections.IComparer.Compare
        Dim a As XsdDatums.datumType = x
        Dim b As XsdDatums.datumType = y

        Dim caseInsensitiveComparer As New CaseInsensitiveComparer()
        ' Strings compare ignoring case in the current culture, and a Nothing value sorts before
        ' any other value.
        Compare = caseInsensitiveComparer.Compare(a.deprecated, b.deprecated)

    End Function

End Class
