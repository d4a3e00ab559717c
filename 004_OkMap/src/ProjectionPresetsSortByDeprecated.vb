' Orders projection presets by their deprecated value, so a list sort given this comparer groups
' presets by that value.
Imports System.Collections
Imports Cartography
Imports Cartography.XsdProjectionPresets


''' <summary>
'''     ProjectionPresets List : Sort
''' </summary>
Public Class ProjectionPresetsSortByDeprecated

    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        ' Both arguments must be projection presets, or the conversion throws.
        Dim a As XsdProjectionPresets.projectionPresetType = x
        Dim b As XsdProjectionPresets.projectionPresetType = y

        Dim caseInsensitiveComparer As New CaseInsensitiveComparer()
        ' Case is ignored, and Nothing sorts first.
        Compare = caseInsensitiveComparer.Compare(a.deprecated, b.deprecated)

    End Function

End Class
