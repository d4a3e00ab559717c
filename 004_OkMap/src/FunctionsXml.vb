' Loads and saves the program's XML data files by mapping each file onto a schema-generated class
' with XmlSerializer, and holds small helpers that work on the loaded objects. Almost every Load
' function builds a serializer for one root type, reads the file through an XmlTextReader, casts
' the result and closes the reader. Most Save functions of versioned types first stamp version and
' creator, then write with a StreamWriter that replaces the file. Maps and GPX files get extra
' handling: older formats are detected by the root version attribute and upgraded, and GPX output
' is post-processed through an XmlDocument to drop false selection flags and empty elements. The
' lookup helpers at the end each keep a one-entry static cache shared by all callers, and the
' recent-file helpers keep a most-recent-first list.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Imports WinForm

Imports Cartography

Friend Module FunctionsXml

#Region "LoadXsdFile"

    ''' <summary>
    ''' This is the load pattern most functions below follow: one XmlSerializer for the root type,
    ''' one reader on the file, one cast. Exceptions from Deserialize are not caught here, so a
    ''' missing or malformed file reaches the caller.
    ''' </summary>
    Public Function LoadConversionUnits(ByVal FileName As String) As XsdConversionUnits.conversionUnits
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdConversionUnits.conversionUnits))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        ' The serializer throws if the root element does not match the type it was built for, so
        ' the DirectCast only turns the Object result into the typed return.
        Dim conversionUnits As XsdConversionUnits.conversionUnits = DirectCast(serializer.Deserialize(reader), XsdConversionUnits.conversionUnits)
        ' Close and Dispose release the file handle so the same path can later be rewritten by a
        ' Save function; clearing the locals afterwards only drops references before the return.
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return conversionUnits
    End Function

    ''' <summary>
    ''' Reads projection presets with the same uncaught-exception pattern as the conversion units
    ''' loader.
    ''' </summary>
    Public Function LoadProjectionPresets(ByVal FileName As String) As XsdProjectionPresets.projectionPresets
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdProjectionPresets.projectionPresets))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim projectionPresets As XsdProjectionPresets.projectionPresets = DirectCast(serializer.Deserialize(reader), XsdProjectionPresets.projectionPresets)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return projectionPresets
    End Function

    ''' <summary>
    ''' A new datums object is built from the file on each call; nothing is cached here.
    ''' </summary>
    Public Function LoadDatums(ByVal FileName As String) As XsdDatums.datums
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdDatums.datums))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim datums As XsdDatums.datums = DirectCast(serializer.Deserialize(reader), XsdDatums.datums)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return datums
    End Function

    ''' <summary>
    ''' Plain loader for the projection definitions; errors propagate to the caller.
    ''' </summary>
    Public Function LoadProjections(ByVal FileName As String) As XsdProjections.projections
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdProjections.projections))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim projections As XsdProjections.projections = DirectCast(serializer.Deserialize(reader), XsdProjections.projections)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return projections
    End Function

    ''' <summary>
    ''' Plain loader for the symbol definitions; errors propagate to the caller.
    ''' </summary>
    Public Function LoadSymbols(ByVal FileName As String) As XsdSymbols.symbols
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdSymbols.symbols))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim symbols As XsdSymbols.symbols = DirectCast(serializer.Deserialize(reader), XsdSymbols.symbols)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return symbols
    End Function

    ''' <summary>
    ''' Plain loader for the demFtpFiles list; errors propagate to the caller.
    ''' </summary>
    Public Function LoadDemFtpFiles(ByVal FileName As String) As XsdDemFtpFiles.demFtpFiles
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdDemFtpFiles.demFtpFiles))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim DemFtpFiles As XsdDemFtpFiles.demFtpFiles = DirectCast(serializer.Deserialize(reader), XsdDemFtpFiles.demFtpFiles)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return DemFtpFiles
    End Function

    ''' <summary>
    ''' Besides deserializing, rewrites short time-unit codes in two fields so callers only see the
    ''' long spelling. Both rate and speed must be present in the file, because their timeUnit is
    ''' read without a null check.
    ''' </summary>
    Public Function LoadPreferences(ByVal FileName As String) As XsdPreferences.preferences
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdPreferences.preferences))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim preferences As XsdPreferences.preferences = Nothing
        preferences = DirectCast(serializer.Deserialize(reader), XsdPreferences.preferences)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing

        'aggiorna da "s" a "sec"
        If preferences.rate.timeUnit = "s" Then
            preferences.rate.timeUnit = "sec"
        End If
        'aggiorna da "m" a "min"
        If preferences.rate.timeUnit = "m" Then
            preferences.rate.timeUnit = "min"
        End If

        'aggiorna da "s" a "sec"
        If preferences.speed.timeUnit = "s" Then
            preferences.speed.timeUnit = "sec"
        End If
        'aggiorna da "m" a "min"
        If preferences.speed.timeUnit = "m" Then
            preferences.speed.timeUnit = "min"
        End If

        Return preferences
    End Function

    ''' <summary>
    ''' Unlike the plain loaders, a failure inside Deserialize is absorbed: the index file is
    ''' deleted and Nothing is returned, so callers must accept Nothing as a possible result.
    ''' </summary>
    Public Function LoadIndexedMaps(ByVal FileName As String) As XsdIndexedMaps.indexedMaps
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdIndexedMaps.indexedMaps))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim indexedMaps As XsdIndexedMaps.indexedMaps = Nothing
        Try
            'se c'è un errore di lettura, viene cancellato (ad esempio è troncato dal crash del programma)
            indexedMaps = DirectCast(serializer.Deserialize(reader), XsdIndexedMaps.indexedMaps)
            reader.Close()
            reader.Dispose()
            reader = Nothing
            serializer = Nothing
        Catch ex As Exception
            ' The reader is closed before File.Delete because the file cannot be deleted while the
            ' reader still holds it open.
            reader.Close()
            reader.Dispose()
            reader = Nothing
            serializer = Nothing
            System.IO.File.Delete(FileName)
            indexedMaps = Nothing
        End Try
        Return indexedMaps
    End Function

    ''' <summary>
    ''' Same recovery as LoadIndexedMaps: a GPX index that fails to deserialize is deleted and
    ''' Nothing is returned.
    ''' </summary>
    Public Function LoadIndexedGpxs(ByVal FileName As String) As XsdIndexedGpxs.indexedGpxs
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdIndexedGpxs.indexedGpxs))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim indexedGpxs As XsdIndexedGpxs.indexedGpxs = Nothing
        Try
            'se c'è un errore di lettura, viene cancellato (ad esempio è troncato dal crash del programma)
            indexedGpxs = DirectCast(serializer.Deserialize(reader), XsdIndexedGpxs.indexedGpxs)
            reader.Close()
            reader.Dispose()
            reader = Nothing
            serializer = Nothing
        Catch ex As Exception
            reader.Close()
            reader.Dispose()
            reader = Nothing
            serializer = Nothing
            System.IO.File.Delete(FileName)
            indexedGpxs = Nothing
        End Try
        Return indexedGpxs
    End Function

    ''' <summary>
    ''' Loads a map file in either the 1.1 layout or the current layout, converting 1.1 to the
    ''' current class, then precomputes the coordinate coefficients and the cover map. lBatchMode
    ''' only decides whether a converted 1.1 file is written back; it has no effect on
    ''' current-format files.
    ''' </summary>
    Public Function LoadMap(ByVal FileName As String, ByVal lBatchMode As FunctionsMapLoad.BatchModeType) As XsdMap.map
        'treat version 1.1
        Dim docXml As New XmlDocument
        ' The whole document is parsed once just to read the root version attribute, so the root
        ' must carry that attribute; the file is then parsed a second time by the serializer.
        docXml.Load(FileName)
        Dim map As XsdMap.map
        ' Only the exact string '1.1' takes the conversion path; any other value, including the
        ' '2.1' written by SaveMap, is read with the current schema.
        If docXml.DocumentElement.Attributes("version").InnerText = "1.1" Then

            Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdMap11.map))
            Dim reader As XmlTextReader = New XmlTextReader(FileName)
            ' Setting XmlResolver to Nothing stops the reader from fetching external DTDs or
            ' entities while parsing.
            reader.XmlResolver = Nothing
            Dim map11 As XsdMap11.map = Nothing
            ' Try/Finally closes the reader even when deserialization throws; the exception still
            ' propagates to the caller.
            Try
                map11 = DirectCast(serializer.Deserialize(reader), XsdMap11.map)
            Finally
                reader.Close()
            End Try
            reader.Dispose()
            reader = Nothing
            serializer = Nothing

            'convert map
            map = FunctionsMap.ConvertMapFrom11(map11, FileName)
            ' Interactive asks the user, BatchWithSaveOldOkmMaps overwrites without asking, Batch
            ' keeps the 1.1 file on disk; in each case the caller receives the converted object.
            ' Saving stamps version 2.1, so the next load of that file takes the current-format
            ' branch.
            Select Case lBatchMode
                Case FunctionsMapLoad.BatchModeType.Interactive
                    If MessageBox.Show(My.Resources.Messages.SaveMapNewFormat, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                        'salva mappa nel nuovo formato
                        SaveMap(map, FileName)
                    End If
                Case FunctionsMapLoad.BatchModeType.BatchWithSaveOldOkmMaps
                    'salva mappa nel nuovo formato
                    SaveMap(map, FileName)
                Case FunctionsMapLoad.BatchModeType.Batch
                    'lascia nel formato vecchio
            End Select
        Else

            ' Current-format branch: no conversion and no prompt, only deserialization with
            ' external resolution disabled.
            Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdMap.map))
            Dim reader As XmlTextReader = New XmlTextReader(FileName)
            reader.XmlResolver = Nothing
            map = DirectCast(serializer.Deserialize(reader), XsdMap.map)
            reader.Close()
            reader.Dispose()
            reader = Nothing
            serializer = Nothing

        End If
        'se la mappa non è vuota, valuta coefficienti
        If Not IsNothing(map.filename) Then
            'calcola coefficienti per calcolo delle coordinate DATUM dalla geografica
            Cartography.FunctionsMap.EvaluateCoeffFor(map)
            'calcola coefficienti per calcolo delle geografiche dalla coordinate DATUM 
            Cartography.FunctionsMap.EvaluateCoeffInv(map)
            'calcola mappa di copertura
            Cartography.FunctionsMap.EvaluateCoverMap(map)
        End If
        ' Whenever map.filename is set, the returned map already carries forward and inverse
        ' coefficients and the cover map; with filename unset those parts stay as deserialized.
        Return map
    End Function

    ''' <summary>
    ''' Loads a GPX file into the 1.1 class; a 1.0 file is first rewritten to 1.1 by an XSLT
    ''' stylesheet and the converted copy is what gets deserialized, so the source file is left
    ''' untouched.
    ''' </summary>
    Public Function LoadGpx(ByVal FileName As String) As XsdGpx.gpx
        'treat version 1.0
        Dim fileName1 As String = FileName
        Dim docXml As New XmlDocument
        docXml.Load(fileName1)
        ' The root must carry a version attribute; only '1.0' is converted, any other value goes
        ' straight to the 1.1 serializer.
        If docXml.DocumentElement.Attributes("version").InnerText = "1.0" Then
            Dim folderName As String = Application.UserAppDataPath + "\temp\"
            Dim fileinfo As New System.IO.DirectoryInfo(folderName)
            ' The temp folder under the per-user application data path is created on first use so
            ' the transform has somewhere to write.
            If Not fileinfo.Exists Then
                System.IO.Directory.CreateDirectory(folderName)
            End If

            'convert 1.0 to 1.1
            Dim myXslTrans As New Xsl.XslCompiledTransform()
            ' The stylesheet is loaded from the data folder on each 1.0 load; if it cannot be
            ' loaded, Load throws and the GPX is not read.
            myXslTrans.Load(Application.UserAppDataPath + "\data\xslt\convert_gpx10_to_gpx11.xslt")
            ' The output name is fixed, so each 1.0 load overwrites the previously converted copy.
            myXslTrans.Transform(fileName1, Application.UserAppDataPath + "\temp\loadGpx10.gpx")
            fileName1 = Application.UserAppDataPath + "\temp\loadGpx10.gpx"
        End If

        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGpx.gpx))
        Dim reader As XmlTextReader = New XmlTextReader(fileName1)
        ' External DTD and entity resolution is off here as in LoadMap, for both the original and
        ' the converted file.
        reader.XmlResolver = Nothing
        Dim gpx As XsdGpx.gpx = Nothing
        Try
            gpx = DirectCast(serializer.Deserialize(reader), XsdGpx.gpx)
        Finally
            reader.Close()
        End Try
        reader.Dispose()
        reader = Nothing
        serializer = Nothing

        Return gpx
    End Function

    ''' <summary>
    ''' Deserializes into AppPub.gpxFiles, the same type SaveAllGpx writes, so the two form a round
    ''' trip; errors propagate.
    ''' </summary>
    Public Function LoadAllGpx(ByVal FileName As String) As AppPub.gpxFiles
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(AppPub.gpxFiles))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim gpxs As AppPub.gpxFiles = DirectCast(serializer.Deserialize(reader), AppPub.gpxFiles)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return gpxs
    End Function

    ''' <summary>
    ''' Plain loader for one toponyms file; errors propagate to the caller.
    ''' </summary>
    Public Function LoadToponyms(ByVal FileName As String) As XsdToponyms.toponyms
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdToponyms.toponyms))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim toponyms As XsdToponyms.toponyms = DirectCast(serializer.Deserialize(reader), XsdToponyms.toponyms)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return toponyms
    End Function

    ''' <summary>
    ''' Counterpart of SaveAllToponyms; reads the AppPub.toponymFiles collection without any version
    ''' handling.
    ''' </summary>
    Public Function LoadAllToponyms(ByVal FileName As String) As AppPub.toponymFiles
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(AppPub.toponymFiles))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim toponyms As AppPub.toponymFiles = DirectCast(serializer.Deserialize(reader), AppPub.toponymFiles)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return toponyms
    End Function

    ''' <summary>
    ''' Plain loader for one photos file; errors propagate to the caller.
    ''' </summary>
    Public Function LoadPhotos(ByVal FileName As String) As XsdPhotos.photos
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdPhotos.photos))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim photos As XsdPhotos.photos = DirectCast(serializer.Deserialize(reader), XsdPhotos.photos)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return photos
    End Function

    ''' <summary>
    ''' Counterpart of SaveAllPhotos; reads AppPub.photoFiles without any version handling.
    ''' </summary>
    Public Function LoadAllPhotos(ByVal FileName As String) As AppPub.photoFiles
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(AppPub.photoFiles))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim photos As AppPub.photoFiles = DirectCast(serializer.Deserialize(reader), AppPub.photoFiles)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return photos
    End Function

    ''' <summary>
    ''' The gpss object loaded here is the collection GetGps searches by protocol.
    ''' </summary>
    Public Function LoadGpss(ByVal FileName As String) As XsdGpss.gpss
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGpss.gpss))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim gpss As XsdGpss.gpss = DirectCast(serializer.Deserialize(reader), XsdGpss.gpss)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return gpss
    End Function

    ''' <summary>
    ''' Plain loader for the GPX load settings; none of the four GPX and GDAL settings loaders
    ''' catches exceptions.
    ''' </summary>
    Public Function LoadGpxLoads(ByVal FileName As String) As XsdGpxLoads.gpxLoads
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGpxLoads.gpxLoads))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim gpxLoads As XsdGpxLoads.gpxLoads = DirectCast(serializer.Deserialize(reader), XsdGpxLoads.gpxLoads)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return gpxLoads
    End Function

    ''' <summary>
    ''' Plain loader for the GPX save settings.
    ''' </summary>
    Public Function LoadGpxSaves(ByVal FileName As String) As XsdGpxSaves.gpxSaves
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGpxSaves.gpxSaves))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim gpxSaves As XsdGpxSaves.gpxSaves = DirectCast(serializer.Deserialize(reader), XsdGpxSaves.gpxSaves)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return gpxSaves
    End Function

    ''' <summary>
    ''' Plain loader for the GDAL load settings.
    ''' </summary>
    Public Function LoadGdalLoads(ByVal FileName As String) As XsdGdalLoads.gdalLoads
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGdalLoads.gdalLoads))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim gdalLoads As XsdGdalLoads.gdalLoads = DirectCast(serializer.Deserialize(reader), XsdGdalLoads.gdalLoads)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return gdalLoads
    End Function

    ''' <summary>
    ''' Plain loader for the GDAL save settings.
    ''' </summary>
    Public Function LoadGdalSaves(ByVal FileName As String) As XsdGdalSaves.gdalSaves
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGdalSaves.gdalSaves))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim gdalSaves As XsdGdalSaves.gdalSaves = DirectCast(serializer.Deserialize(reader), XsdGdalSaves.gdalSaves)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return gdalSaves
    End Function

    ''' <summary>
    ''' A failed read returns Nothing but, unlike the indexed loaders, keeps the file on disk;
    ''' AddRecentFile accepts a Nothing list and starts a new one.
    ''' </summary>
    Public Function LoadRecentFiles(ByVal FileName As String) As XsdRecentFiles.recentFiles
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdRecentFiles.recentFiles))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim recentfiles As XsdRecentFiles.recentFiles = Nothing
        Try
            'se c'è un errore di lettura, viene cancellato (ad esempio è troncato dal crash del programma)
            recentfiles = DirectCast(serializer.Deserialize(reader), XsdRecentFiles.recentFiles)
            reader.Close()
            reader.Dispose()
            reader = Nothing
            serializer = Nothing
        Catch ex As Exception
            ' Only Close is called on this path before Nothing is returned.
            reader.Close()
            recentfiles = Nothing
        End Try
        Return recentfiles
    End Function

    ''' <summary>
    ''' The mapsServers object returned here is the collection GetMapServer searches by name.
    ''' </summary>
    Public Function LoadMapsServers(ByVal FileName As String) As XsdMapsServers.mapsServers
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdMapsServers.mapsServers))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim mapsServers As XsdMapsServers.mapsServers = DirectCast(serializer.Deserialize(reader), XsdMapsServers.mapsServers)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return mapsServers
    End Function

    ''' <summary>
    ''' Plain loader for the OpenStreetMap feature definitions; errors propagate.
    ''' </summary>
    Public Function LoadOpenStreetMapFeatures(ByVal FileName As String) As XsdOpenStreetMapFeatures.openStreetMapFeatures
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdOpenStreetMapFeatures.openStreetMapFeatures))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim openStreetMapFeatures As XsdOpenStreetMapFeatures.openStreetMapFeatures = DirectCast(serializer.Deserialize(reader), XsdOpenStreetMapFeatures.openStreetMapFeatures)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return openStreetMapFeatures
    End Function

    ''' <summary>
    ''' Plain loader for the OpenStreetMap preferences, the counterpart of SaveOpenStreetMapPrefs.
    ''' </summary>
    Public Function LoadOpenStreetMapPrefs(ByVal FileName As String) As XsdOpenStreetMapPrefs.openStreetMapPrefs
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdOpenStreetMapPrefs.openStreetMapPrefs))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim openStreetMapPrefs As XsdOpenStreetMapPrefs.openStreetMapPrefs = DirectCast(serializer.Deserialize(reader), XsdOpenStreetMapPrefs.openStreetMapPrefs)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return openStreetMapPrefs
    End Function

    ''' <summary>
    ''' Plain loader for a project file, the counterpart of SaveProject.
    ''' </summary>
    Public Function LoadProject(ByVal FileName As String) As XsdProject.project
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdProject.project))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim project As XsdProject.project = DirectCast(serializer.Deserialize(reader), XsdProject.project)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return project
    End Function

    ''' <summary>
    ''' Plain loader for the ribbon settings, the counterpart of SaveRibbonSettings.
    ''' </summary>
    Public Function LoadRibbonSettings(ByVal FileName As String) As XsdRibbonSettings.ribbonSettings
        'deserialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdRibbonSettings.ribbonSettings))
        Dim reader As XmlTextReader = New XmlTextReader(FileName)
        Dim ribbon As XsdRibbonSettings.ribbonSettings = DirectCast(serializer.Deserialize(reader), XsdRibbonSettings.ribbonSettings)
        reader.Close()
        reader.Dispose()
        reader = Nothing
        serializer = Nothing
        Return ribbon
    End Function

#End Region

#Region "SaveXsdFile"

    ''' <summary>
    ''' Stamps version 1.1 and a creator made of product name, a space and product version before
    ''' writing.
    ''' </summary>
    Public Sub SavePreferences(ByVal preferences As XsdPreferences.preferences, ByVal FileName As String)
        preferences.version = "1.1"
        preferences.creator = Application.ProductName + " " + Application.ProductVersion

        ' Add a namespace.
        Dim ns As New XmlSerializerNamespaces()
        ' The xsd, xsi and style prefixes are declared on the root so elements in those namespaces
        ' are written with these short prefixes rather than generated ones.
        ns.Add("xsd", "http://www.w3.org/2001/XMLSchema")
        ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        ns.Add("style", "http://www.topografix.com/GPX/gpx_style/0/2")

        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdPreferences.preferences))
        ' Append is False: an existing file is replaced, not extended.
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, preferences, ns)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Index files are stamped 2.1 and written without a custom namespace list, so the serializer's
    ''' default xsi and xsd declarations apply.
    ''' </summary>
    Public Sub SaveIndexedMaps(ByVal indexedMaps As XsdIndexedMaps.indexedMaps, ByVal FileName As String)
        indexedMaps.version = "2.1"
        indexedMaps.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdIndexedMaps.indexedMaps))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, indexedMaps)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' GPX index files are stamped 1.1; LoadIndexedGpxs reads them back.
    ''' </summary>
    Public Sub SaveIndexedGpxs(ByVal indexedGpxs As XsdIndexedGpxs.indexedGpxs, ByVal FileName As String)
        indexedGpxs.version = "1.1"
        indexedGpxs.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdIndexedGpxs.indexedGpxs))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, indexedGpxs)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Writes the current map format; the 2.1 stamp is what keeps LoadMap from treating this file
    ''' as 1.1 next time.
    ''' </summary>
    Public Sub SaveMap(ByVal map As XsdMap.map, ByVal FileName As String)
        map.version = "2.1"
        map.creator = Application.ProductName + " " + Application.ProductVersion

        ' Add a namespace.
        Dim ns As New XmlSerializerNamespaces()
        ns.Add("xsd", "http://www.w3.org/2001/XMLSchema")
        ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        ns.Add("style", "http://www.topografix.com/GPX/gpx_style/0/2")

        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdMap.map))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, map, ns)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Produces a GPX 1.1 file in three stages: tidy the object (drop root extensions and false
    ''' selection flags), serialize to a string, then reparse as an XmlDocument to strip empty
    ''' elements before writing the file.
    ''' </summary>
    Public Sub SaveGpx(ByVal gpx As XsdGpx.gpx, ByVal FileName As String)
        gpx.version = "1.1"
        gpx.creator = Application.ProductName + " " + Application.ProductVersion
        ' Only the root-level extensions are discarded; extensions on waypoints, tracks, routes
        ' and points are kept.
        gpx.extensions = Nothing

        ' Remove attributes selected="false" (not generic)
        gpx = RemoveSelectedFalse(gpx)

        ' Add a namespace.
        Dim ns As New XmlSerializerNamespaces()
        ' The empty prefix makes the GPX 1.1 namespace the default, so GPX elements are written
        ' unprefixed; the other prefixes name the extension namespaces used in the output.
        ns.Add("", "http://www.topografix.com/GPX/1/1")
        ns.Add("xsd", "http://www.w3.org/2001/XMLSchema")
        ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        ns.Add("style", "http://www.topografix.com/GPX/gpx_style/0/2")
        ns.Add("okmap", "http://www.mapsoftware.example/xsd/gpx_okmap/1/1")
        ns.Add("gpxtpx", "http://www.garmin.com/xmlschemas/TrackPointExtension/v2")

        Dim sXML As String
        Dim doc2 As XmlDocument
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdGpx.gpx))
        ' Serializing into a StringWriter first lets the text be reparsed as an XmlDocument;
        ' writing straight to the file would leave no step for removing empty elements.
        Using stringWriter As System.IO.StringWriter = New System.IO.StringWriter()
            serializer.Serialize(stringWriter, gpx, ns)
            sXML = stringWriter.ToString()
        End Using
        doc2 = New XmlDocument()
        doc2.LoadXml(sXML)

        ' The return value is ignored because RemoveEmptyTagFromXml edits doc2 in place.
        FunctionsXml.RemoveEmptyTagFromXml(doc2, ns)

        'serialize
        Using sWriter As New StreamWriter(FileName, False)
            ' Using closes the StreamWriter even if Save throws; the file is replaced, not
            ' appended.
            doc2.Save(sWriter)
        End Using
    End Sub

    ''' <summary>
    ''' No version or creator stamp: AppPub.gpxFiles is written as it is.
    ''' </summary>
    Public Sub SaveAllGpx(ByVal gpx As AppPub.gpxFiles, ByVal FileName As String)
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(AppPub.gpxFiles))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, gpx)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Stamps version 1.1 and creator, then replaces the toponyms file.
    ''' </summary>
    Public Sub SaveToponyms(ByVal toponyms As XsdToponyms.toponyms, ByVal FileName As String)
        toponyms.version = "1.1"
        toponyms.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdToponyms.toponyms))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, toponyms)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Writes AppPub.toponymFiles without a version stamp, the counterpart of LoadAllToponyms.
    ''' </summary>
    Public Sub SaveAllToponyms(ByVal toponyms As AppPub.toponymFiles, ByVal FileName As String)
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(AppPub.toponymFiles))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, toponyms)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Stamps version 1.1 and creator, then replaces the photos file.
    ''' </summary>
    Public Sub SavePhotos(ByVal photos As XsdPhotos.photos, ByVal FileName As String)
        photos.version = "1.1"
        photos.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdPhotos.photos))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, photos)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Writes AppPub.photoFiles without a version stamp, the counterpart of LoadAllPhotos.
    ''' </summary>
    Public Sub SaveAllPhotos(ByVal photos As AppPub.photoFiles, ByVal FileName As String)
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(AppPub.photoFiles))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, photos)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Stamps version 1.1 and creator, then replaces the map servers file read by LoadMapsServers.
    ''' </summary>
    Public Sub SaveMapsServers(ByVal MapsServers As XsdMapsServers.mapsServers, ByVal FileName As String)
        MapsServers.version = "1.1"
        MapsServers.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdMapsServers.mapsServers))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, MapsServers)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Stamps version 1.1 and creator on the OpenStreetMap preferences before writing.
    ''' </summary>
    Public Sub SaveOpenStreetMapPrefs(ByVal openStreetMapPrefs As XsdOpenStreetMapPrefs.openStreetMapPrefs, ByVal FileName As String)
        openStreetMapPrefs.version = "1.1"
        openStreetMapPrefs.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdOpenStreetMapPrefs.openStreetMapPrefs))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, openStreetMapPrefs)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Stamps version 1.1 and creator; the list order built by AddRecentFile is written as it
    ''' stands.
    ''' </summary>
    Public Sub SaveRecentFiles(ByVal recentFiles As XsdRecentFiles.recentFiles, ByVal FileName As String)
        recentFiles.version = "1.1"
        recentFiles.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdRecentFiles.recentFiles))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, recentFiles)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Stamps version 1.1 and creator, then replaces the project file.
    ''' </summary>
    Public Sub SaveProject(ByVal Project As XsdProject.project, ByVal FileName As String)
        Project.version = "1.1"
        Project.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdProject.project))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, Project)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ''' <summary>
    ''' Ribbon settings are stamped 2.1, unlike most other settings files.
    ''' </summary>
    Public Sub SaveRibbonSettings(ByVal ribbon As XsdRibbonSettings.ribbonSettings, ByVal FileName As String)
        ribbon.version = "2.1"
        ribbon.creator = Application.ProductName + " " + Application.ProductVersion
        'serialize
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(XsdRibbonSettings.ribbonSettings))
        Dim writer As StreamWriter = New StreamWriter(FileName, False)
        serializer.Serialize(writer, ribbon)
        writer.Close()
        writer.Dispose()
        writer = Nothing
        serializer = Nothing
    End Sub

    ' Remove all the selected attributes with value false
    Public Function RemoveSelectedFalse(ByVal gpx As XsdGpx.gpx) As XsdGpx.gpx
        ' Each collection is indexed through Count, so wptCollection, trkCollection, rteCollection
        ' and their nested segment and point collections must exist, though they may be empty.
        For i As Integer = 0 To gpx.wptCollection.Count - 1
            If Not IsNothing(gpx.wptCollection(i).extensions) Then
                If Not IsNothing(gpx.wptCollection(i).extensions.wptoptions) Then
                    ' Only entries whose flag is set and whose value is False are touched;
                    ' selected True entries keep pselectedSpecified, so their attribute is still
                    ' written.
                    If gpx.wptCollection(i).extensions.wptoptions.pselectedSpecified = True Then
                        If gpx.wptCollection(i).extensions.wptoptions.selected = False Then
                            gpx.wptCollection(i).extensions.wptoptions.selected = False
                            ' Clearing pselectedSpecified is the step that drops the attribute
                            ' from the serialized output.
                            gpx.wptCollection(i).extensions.wptoptions.pselectedSpecified = False
                        End If
                    End If
                End If
            End If
        Next
        ' Tracks carry the flag in trkoptions, while their points, like waypoints, use wptoptions.
        For i As Integer = 0 To gpx.trkCollection.Count - 1
            If Not IsNothing(gpx.trkCollection(i).extensions) Then
                If Not IsNothing(gpx.trkCollection(i).extensions.trkoptions) Then
                    If gpx.trkCollection(i).extensions.trkoptions.pselectedSpecified = True Then
                        If gpx.trkCollection(i).extensions.trkoptions.selected = False Then
                            gpx.trkCollection(i).extensions.trkoptions.selected = False
                            gpx.trkCollection(i).extensions.trkoptions.pselectedSpecified = False
                        End If
                    End If
                End If
            End If
            ' Every point of every segment is visited, so the work grows with the total number of
            ' track points.
            For j As Integer = 0 To gpx.trkCollection(i).trksegCollection.Count - 1
                For k As Integer = 0 To gpx.trkCollection(i).trksegCollection(j).trkptCollection.Count - 1
                    If Not IsNothing(gpx.trkCollection(i).trksegCollection(j).trkptCollection(k).extensions) Then
                        If Not IsNothing(gpx.trkCollection(i).trksegCollection(j).trkptCollection(k).extensions.wptoptions) Then
                            If gpx.trkCollection(i).trksegCollection(j).trkptCollection(k).extensions.wptoptions.pselectedSpecified = True Then
                                If gpx.trkCollection(i).trksegCollection(j).trkptCollection(k).extensions.wptoptions.selected = False Then
                                    gpx.trkCollection(i).trksegCollection(j).trkptCollection(k).extensions.wptoptions.selected = False
                                    gpx.trkCollection(i).trksegCollection(j).trkptCollection(k).extensions.wptoptions.pselectedSpecified = False
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Next
        ' Routes use rteoptions for the route itself and wptoptions for each route point.
        For i As Integer = 0 To gpx.rteCollection.Count - 1
            If Not IsNothing(gpx.rteCollection(i).extensions) Then
                If Not IsNothing(gpx.rteCollection(i).extensions.rteoptions) Then
                    If gpx.rteCollection(i).extensions.rteoptions.pselectedSpecified = True Then
                        If gpx.rteCollection(i).extensions.rteoptions.selected = False Then
                            gpx.rteCollection(i).extensions.rteoptions.selected = False
                            gpx.rteCollection(i).extensions.rteoptions.pselectedSpecified = False
                        End If
                    End If
                End If
            End If
            For j As Integer = 0 To gpx.rteCollection(i).rteptCollection.Count - 1
                If Not IsNothing(gpx.rteCollection(i).rteptCollection(j).extensions) Then
                    If Not IsNothing(gpx.rteCollection(i).rteptCollection(j).extensions.wptoptions) Then
                        If gpx.rteCollection(i).rteptCollection(j).extensions.wptoptions.pselectedSpecified = True Then
                            If gpx.rteCollection(i).rteptCollection(j).extensions.wptoptions.selected = False Then
                                gpx.rteCollection(i).rteptCollection(j).extensions.wptoptions.selected = False
                                gpx.rteCollection(i).rteptCollection(j).extensions.wptoptions.pselectedSpecified = False
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' Returns the argument after the edits; SaveGpx reassigns its local from this result.
        Return gpx
    End Function

#End Region

#Region "FunctionsToManageXmlFile"

    ''' <summary>
    ''' Removes each element that has neither child nodes nor attributes, repeating until a pass
    ''' finds none, and returns the document it was given.
    ''' </summary>
    Public Function RemoveEmptyTagFromXml(ByVal doc As XmlDocument, ByVal xmlNamespaces As XmlSerializerNamespaces) As XmlDocument
        ' Create a namespace manager to define the gpx namespace.
        Dim nsmgr As XmlNamespaceManager = New XmlNamespaceManager(doc.NameTable)
        For Each ns As XmlQualifiedName In xmlNamespaces.ToArray()
            ' Registers each prefix from the serializer namespaces, including the empty default
            ' prefix, in the manager passed to SelectNodes.
            nsmgr.AddNamespace(ns.Name, ns.Namespace)
        Next

        Dim removed As Boolean = True
        ' Removing an element can leave its parent empty, so passes repeat. Example: <a><b/></a>
        ' loses b on the first pass, a on the second, and the third pass finds nothing and ends
        ' the loop.
        Do While (removed)
            removed = False
            ' not(node()) rules out any child, text included, and not(@*) spares elements with at
            ' least one attribute, so an element with text content or attributes stays.
            Dim nodeList As XmlNodeList = doc.SelectNodes("//*[not(node()) and not(@*)]", nsmgr)
            For Each node As XmlNode In nodeList
                node.ParentNode.RemoveChild(node)
                removed = True
            Next
        Loop

        Return doc
    End Function

#End Region


#Region "FunctionsToManageRecentFiles"

    ' l'aggiornamento non viene fatto nel documento XSD ma in un documento temporaneo
    ' PROBLEMA:
    ' ogni documento aperto potrebbe aver aggiunto nel recent list un documento non trovato nel disco
    ' se si aprono più documenti,
    ' nella recent list nella home page verrebbe aggiornata a seconda del documento che è stato aperto per ultimo

    Friend Sub AddRecentFile(ByRef RecentFiles As XsdRecentFiles.recentFiles, ByVal FileName As String, Optional ByVal FileFormat As String = "")
        ' Moves FileName to the front if it is already listed, otherwise inserts a new entry at
        ' the front and trims the list to ten entries; RecentFiles is ByRef so a Nothing list is
        ' replaced by a new one the caller sees.
        Try
            Dim trovato As Boolean = False

            If Not IsNothing(RecentFiles) Then
                'if it is the last added, it returns
                If RecentFiles.recentFileCollection.Count > 0 Then
                    ' Only the first match is moved; matching uses the = operator on the stored
                    ' filename.
                    For i = 0 To RecentFiles.recentFileCollection.Count - 1
                        If RecentFiles.recentFileCollection(i).filename = FileName Then
                            'swap item position
                            Dim temp As XsdRecentFiles.recentFileType = RecentFiles.recentFileCollection(i)
                            ' RemoveAt then Insert(0) shifts the entries that were ahead of it
                            ' down by one. Example: list A, B, C with B reopened becomes B, A, C.
                            RecentFiles.recentFileCollection.RemoveAt(i)
                            RecentFiles.recentFileCollection.Insert(0, temp)
                            trovato = True
                            Exit For
                        End If
                    Next
                End If
            End If

            'if it is found, it returns
            If trovato = True Then Exit Sub

            ' Reached both when no list was passed and when the name was not found; only the first
            ' case allocates a new list.
            If IsNothing(RecentFiles) Then
                RecentFiles = New XsdRecentFiles.recentFiles
            End If

            Dim recentFile As New XsdRecentFiles.recentFileType
            recentFile.filename = FileName
            ' An empty FileFormat leaves fileformat unset instead of storing an empty string.
            If FileFormat <> "" Then
                recentFile.fileformat = FileFormat
            End If
            'aggiunge come primo della lista
            RecentFiles.recentFileCollection.Insert(0, recentFile)
            'elimina gli ultimi della lista
            Do While RecentFiles.recentFileCollection.Count > 10
                ' Example: ten entries plus a new one make eleven, and the entry at the end, the
                ' least recently used, is removed.
                RecentFiles.recentFileCollection.RemoveAt(RecentFiles.recentFileCollection.Count - 1)
            Loop
        Catch ex As Exception
            ' Any exception is reported through App.FatalError, and the End statement after it
            ' terminates the application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End ' AddRecentFile
        End Try
    End Sub

    Friend Sub RemoveRecentFile(ByRef RecentFiles As XsdRecentFiles.recentFiles, ByVal FileName As String)
        ' Removes only the first entry whose filename equals FileName; a Nothing or empty list is
        ' left alone and the ByRef reference is not reassigned here.
        Try

            If (Not IsNothing(RecentFiles)) AndAlso (RecentFiles.recentFileCollection.Count > 0) Then
                For i = 0 To RecentFiles.recentFileCollection.Count - 1
                    If RecentFiles.recentFileCollection(i).filename = FileName Then
                        RecentFiles.recentFileCollection.RemoveAt(i)
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            ' As in AddRecentFile, the error is reported and End then terminates the application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End ' RemoveRecentFile
        End Try
    End Sub

#End Region

#Region "FunctionsToManageGps"

    ''' <summary>
    ''' Looks up a GPS entry by protocol ignoring case; when protocol is Nothing or nothing matches,
    ''' returns a new gpsType with empty strings and the waypoints, routes, tracks and turnoff flags
    ''' False instead of Nothing.
    ''' </summary>
    Friend Function GetGps(ByVal Gpss As XsdGpss.gpss, ByVal protocol As String) As XsdGpss.gpsType
        Try
            If Not IsNothing(protocol) Then
                For i = 0 To Gpss.gpsCollection.Count - 1
                    ' Both sides are lower-cased, so 'ABC' and 'abc' match; an entry whose
                    ' protocol is Nothing throws here and ends in FatalError.
                    If Gpss.gpsCollection.Item(i).protocol.ToLower = protocol.ToLower Then
                        'cerca un gps corrispondente
                        GetGps = Gpss.gpsCollection(i)
                        ' GoTo Termina skips the default construction below, returning the matched
                        ' entry itself.
                        GoTo Termina
                    End If
                Next
            End If

            'il gps non è in archivio
            GetGps = New XsdGpss.gpsType
            ' Fields are filled explicitly so callers can read them without null checks.
            GetGps.protocol = ""
            GetGps.device = ""
            GetGps.direction = ""
            GetGps.waypoints = False
            GetGps.routes = False
            GetGps.tracks = False
            GetGps.command = ""
            GetGps.turnoff = False

        Catch ex As Exception
            ' Errors, including a Nothing Gpss argument, are reported and End then terminates the
            ' application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End ' GetGps
        End Try

Termina:
        Return GetGps
    End Function

#End Region

#Region "FunctionsToManageMapsServers"

    ''' <summary>
    ''' Finds a map server by name ignoring case, remembering the last hit in static variables that
    ''' persist across calls. The cache is keyed only by name, so a later call with another
    ''' mapsServers collection but the same name gets the remembered entry without a scan.
    ''' </summary>
    Public Function GetMapServer(ByVal mapsServers As XsdMapsServers.mapsServers, ByVal name As String) As XsdMapsServers.mapsServerType
        Static memMapServer As XsdMapsServers.mapsServerType = Nothing
        Static memname As String = ""
        ' A Nothing name returns Nothing before the cache is consulted.
        If IsNothing(name) Then
            Return Nothing
        End If
        ' Cache hit: the same name in any casing returns the remembered server.
        If name.ToLower = memname.ToLower Then
            Return memMapServer
        End If
        Dim MapServer As XsdMapsServers.mapsServerType
        For i = 0 To mapsServers.mapsServerCollection.Count - 1
            MapServer = mapsServers.mapsServerCollection.Item(i)
            If MapServer.name.ToLower = name.ToLower Then
                'cerca un mapserver corrispondente
                memMapServer = MapServer
                memname = name
                GetMapServer = MapServer
                GoTo Termina
            End If
        Next
        Return Nothing
Termina:
        Return GetMapServer
    End Function

#End Region

#Region "FunctionsToManageIndexedGpxs"

    ''' <summary>
    ''' Same one-entry static cache as GetMapServer, keyed by GPX file name ignoring case; each Get
    ''' function keeps its own separate cache.
    ''' </summary>
    Public Function GetIndexedGpx(indexedGpxs As XsdIndexedGpxs.indexedGpxs, ByVal fileName As String) As XsdIndexedGpxs.indexedGpxType
        Static memIndexedGpx As XsdIndexedGpxs.indexedGpxType = Nothing
        Static memFilename As String = ""
        If IsNothing(fileName) Then
            Return Nothing
        End If
        If fileName.ToLower = memFilename.ToLower Then
            Return memIndexedGpx
        End If
        Dim indexedGpx As XsdIndexedGpxs.indexedGpxType
        For i = 0 To indexedGpxs.indexedGpxCollection.Count - 1
            indexedGpx = indexedGpxs.indexedGpxCollection(i)
            ' Example: a stored 'Track.GPX' matches a request for 'track.gpx', and that entry
            ' becomes the cached one.
            If indexedGpx.gpxFilename.ToLower = fileName.ToLower Then
                memIndexedGpx = indexedGpx
                memFilename = fileName
                Return indexedGpx
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region "FunctionsToManageIndexedMaps"

    ''' <summary>
    ''' Same lookup and caching as GetIndexedGpx, matched on mapFilename.
    ''' </summary>
    Public Function GetIndexedMap(indexedMaps As XsdIndexedMaps.indexedMaps, ByVal fileName As String) As XsdIndexedMaps.indexedMapType
        Static memIndexedMap As XsdIndexedMaps.indexedMapType = Nothing
        Static memFilename As String = ""
        If IsNothing(fileName) Then
            Return Nothing
        End If
        ' The cache is not tied to the indexedMaps argument, so after the collection is reloaded
        ' the same name still returns the entry remembered from the earlier one until a different
        ' name is looked up.
        If fileName.ToLower = memFilename.ToLower Then
            Return memIndexedMap
        End If
        Dim indexedMap As XsdIndexedMaps.indexedMapType
        For i = 0 To indexedMaps.indexedMapCollection.Count - 1
            indexedMap = indexedMaps.indexedMapCollection(i)
            If indexedMap.mapFilename.ToLower = fileName.ToLower Then
                memIndexedMap = indexedMap
                memFilename = fileName
                Return indexedMap
            End If
        Next
        Return Nothing
    End Function

#End Region

End Module
