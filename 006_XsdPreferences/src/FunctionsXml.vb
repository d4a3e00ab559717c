Imports Cartography
Imports Cartography.XsdDatums
Imports Cartography.XsdConversionUnits
Imports Cartography.XsdProjectionPresets
Imports Cartography.XsdProjections
Imports Cartography.XsdMap
Imports Cartography.XsdGpx
Imports System.Xml

''' <summary>
''' Each loader reads the whole file into its serializer type; a missing file or content not
''' matching the type throws to the caller.
''' </summary>
Module FunctionsXml

    Function LoadConversionUnits(ByVal FileName As String) As conversionUnits
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(conversionUnits))
        Dim xr As New XmlTextReader(FileName)
        LoadConversionUnits = CType(ser.Deserialize(xr), conversionUnits)
        xr.Close()
        xr.Dispose()
    End Function

    Function LoadProjectionPresets(ByVal FileName As String) As projectionPresets
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(projectionPresets))
        Dim xr As New XmlTextReader(FileName)
        LoadProjectionPresets = CType(ser.Deserialize(xr), projectionPresets)
        xr.Close()
        xr.Dispose()
    End Function

    Function LoadDatums(ByVal FileName As String) As datums
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(datums))
        Dim xr As New XmlTextReader(FileName)
        LoadDatums = CType(ser.Deserialize(xr), datums)
        xr.Close()
        xr.Dispose()
    End Function

    Function LoadProjections(ByVal FileName As String) As projections
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(projections))
        Dim xr As New XmlTextReader(FileName)
        LoadProjections = CType(ser.Deserialize(xr), projections)
        xr.Close()
        xr.Dispose()
    End Function

    Function LoadPreferences(ByVal FileName As String) As XsdPreferences.preferences
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(XsdPreferences.preferences))
        Dim xr As New XmlTextReader(FileName)
        LoadPreferences = CType(ser.Deserialize(xr), XsdPreferences.preferences)
        xr.Close()
        xr.Dispose()
    End Function

    Function LoadMap(ByVal FileName As String) As map
        ' XML VALIDATION

        Dim myReader As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        ' This only checks that the file is well-formed before deserializing; the document is then
        ' dropped and the file is read a second time.
        myReader.Load(FileName)

        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(map))
        Dim xr As New XmlTextReader(FileName)
        ' With no resolver, external DTDs and entities are not fetched during deserialization.
        xr.XmlResolver = Nothing
        LoadMap = CType(ser.Deserialize(xr), map)
        xr.Close()
        xr.Dispose()
    End Function

    Function LoadGpx(ByVal FileName As String) As gpx
        Dim tmpFileName As String = FileName

        ' XML VALIDATION
        Dim myReader As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        ' Same well-formedness check as in LoadMap.
        myReader.Load(tmpFileName)

        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(gpx))
        Dim xr As New XmlTextReader(tmpFileName)
        ' As in LoadMap, no external resources are fetched.
        xr.XmlResolver = Nothing
        LoadGpx = CType(ser.Deserialize(xr), gpx)
        xr.Close()
        xr.Dispose()
    End Function

End Module
