' Deserializes the application's XML files into their schema classes with XmlSerializer:
' conversion units, projection presets, datums, projections, preferences, a map and a GPX file.
' Each loader opens its own XmlTextReader and closes it in Finally, so the file is released even
' when deserialization throws. Exceptions are left to the caller. LoadMap and LoadGpx also parse
' the whole file first, then deserialize with no XmlResolver.
Imports Cartography
Imports Cartography.XsdDatums
Imports Cartography.XsdConversionUnits
Imports Cartography.XsdProjectionPresets
Imports Cartography.XsdProjections
Imports Cartography.XsdMap
Imports Cartography.XsdGpx
Imports System.Xml

Module FunctionsXml

    Function LoadConversionUnits(ByVal FileName As String) As conversionUnits
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(conversionUnits))
        Dim xr As New XmlTextReader(FileName)
        Try
            ' Assigning to the function name sets the return value, and Finally still runs before
            ' the function returns.
            LoadConversionUnits = CType(ser.Deserialize(xr), conversionUnits)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

    Function LoadProjectionPresets(ByVal FileName As String) As projectionPresets
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(projectionPresets))
        Dim xr As New XmlTextReader(FileName)
        Try
            LoadProjectionPresets = CType(ser.Deserialize(xr), projectionPresets)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

    Function LoadDatums(ByVal FileName As String) As datums
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(datums))
        Dim xr As New XmlTextReader(FileName)
        Try
            LoadDatums = CType(ser.Deserialize(xr), datums)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

    Function LoadProjections(ByVal FileName As String) As projections
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(projections))
        Dim xr As New XmlTextReader(FileName)
        Try
            LoadProjections = CType(ser.Deserialize(xr), projections)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

    Function LoadPreferences(ByVal FileName As String) As XsdPreferences.preferences
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(XsdPreferences.preferences))
        Dim xr As New XmlTextReader(FileName)
        Try
            LoadPreferences = CType(ser.Deserialize(xr), XsdPreferences.preferences)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

    Function LoadMap(ByVal FileName As String) As map
        ' XML VALIDATION

        Dim myReader As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        ' The whole file is parsed into a document that is then discarded, so malformed XML throws
        ' XmlException here, before deserialization starts.
        myReader.Load(FileName)

        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(map))
        Dim xr As New XmlTextReader(FileName)
        ' With no resolver, external DTDs and entities that the file references are not fetched
        ' while deserializing.
        xr.XmlResolver = Nothing
        Try
            LoadMap = CType(ser.Deserialize(xr), map)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

    Function LoadGpx(ByVal FileName As String) As gpx
        Dim tmpFileName As String = FileName

        ' XML VALIDATION
        Dim myReader As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        ' As in LoadMap, a malformed GPX file fails here with XmlException.
        myReader.Load(tmpFileName)

        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(gpx))
        Dim xr As New XmlTextReader(tmpFileName)
        xr.XmlResolver = Nothing
        Try
            LoadGpx = CType(ser.Deserialize(xr), gpx)
        Finally
            xr.Close()
            xr.Dispose()
        End Try
    End Function

End Module
