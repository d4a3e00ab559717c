Partial Class Dataset1

    Partial Class ProjectionPresetsFoundDataTable

    End Class

End Class
