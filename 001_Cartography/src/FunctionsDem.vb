Imports System.IO
Imports Cartography.FunctionsCoord
''' <summary>
''' Module-level helpers that list DEM files and fill a GdalDemManager; folder and file errors come
''' back as data or log text instead of exceptions, except where noted.
''' </summary>
Public Module FunctionsDem
    ''' <summary>
    ''' Restituisce la lista ordinata dei file contenuti nella cartella dei DEM
    ''' </summary>
    ''' <param name="path">Percorso della cartella</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileDem(ByVal path As String) As ArrayList
        'verify if directory exists
        Dim foundDir As Boolean = False
        ' Any exception while probing the path (an empty, Nothing or malformed path) is treated as
        ' a missing folder, so the caller gets an empty list.
        Try
            foundDir = New IO.DirectoryInfo(path).Exists
        Catch ex As Exception

        End Try
        If foundDir = False Then Return New ArrayList
        Dim ar As New ArrayList
        Dim Files() As String
        'Ottengo i nomi dei file d'origine 
        Files = Directory.GetFiles(path)

        ' Full paths from the top folder only; subfolders are not searched.
        For i As Integer = 0 To Files.Length - 1 Step 1
            ar.Add(Files(i))
        Next
        ' ArrayList.Sort uses the default comparer, which for strings follows the current culture.
        ar.Sort()
        Return ar
    End Function


    Public Function GetFileDemFtp() As ArrayList
        Dim ar As New ArrayList

        For i As Integer = 0 To App.gDemFtpFiles.demFtpFileCollection.Count - 1 Step 1
            ar.Add(App.gDemFtpFiles.demFtpFileCollection(i).fileName)
        Next
        ' File names only, not paths, sorted the same way as in GetFileDem.
        ar.Sort()
        Return ar
    End Function


    ''' <summary>
    ''' Due to the website error with the dem naming there is this function.
    ''' The problem that some file .hgt are N59E024hgt instead of N59E024.hgt
    ''' Fix this error.
    ''' </summary>
    ''' <param name="lDemName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FixDemNameErrors(ByVal lDemName As String) As String
        ' Needs at least seven characters, with digits in positions 2-3 and 5-7, or Substring or
        ' CInt throws. Only names inside the tested ranges change: N59W050.hgt becomes N59W050hgt,
        ' while N59E024.hgt comes back unchanged.
        Dim sEmisphere As String = lDemName.Substring(0, 1)
        Dim iLat As Integer = CInt(lDemName.Substring(1, 2))
        Dim sLong As String = lDemName.Substring(3, 1)
        Dim iLong As Integer = CInt(lDemName.Substring(4, 3))
        If sEmisphere = "N" And sLong = "W" And iLat >= 55 _
        And iLat <= 60 And iLong >= 43 And iLong <= 174 Then
            lDemName = lDemName.Replace(".hgt", "hgt")
        End If
        Return lDemName
    End Function

    ''' <summary>
    ''' Apre tutti i file DEM della cartella con il gestore e restituisce il log dell'operazione
    ''' </summary>
    ''' <param name="gdalDemManager"></param>
    ''' <param name="dirPath"></param>
    ''' <param name="includeSubDir">include the directory in search</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OpenDemFilesOfPath(ByRef gdalDemManager As GdalDemManager, ByVal dirPath As String, ByVal includeSubDir As Boolean) As String
        ' ByRef: the caller's manager is disposed and replaced first, so even after an early
        ' return the caller holds the new, possibly empty manager.
        If gdalDemManager IsNot Nothing Then gdalDemManager.Dispose()
        gdalDemManager = New GdalDemManager
        ' Vettore contenente il numero di file aperti/gestiti dal GdalDemManager per ogni singola
        ' estensione. Utilizzato per il LOG
        Dim openFilesByExtCount() As Integer

        'LOG
        Dim sMess As New Text.StringBuilder
        ' Header line: with extensions .hgt and .tif, ManagedExtensions is followed by " .hgt,
        ' .tif".
        Dim allExtensionsSupportedinfo As String = My.Resources.Messages.ManagedExtensions
        For i As Integer = 0 To App.cExtGdalDemManager.Length - 1
            allExtensionsSupportedinfo += (If(i = 0, " ", ", ")) & App.cExtGdalDemManager(i)
        Next
        sMess.AppendLine(allExtensionsSupportedinfo)
        sMess.AppendLine("")

        ' Azzera il contatore del numero di file aperti/gestiti per ogni estensione supportata
        ReDim openFilesByExtCount(UBound(App.cExtGdalDemManager))

        Dim notIndexedFilesCount As Integer = 0
        Dim SearchOptionList As SearchOption = SearchOption.TopDirectoryOnly
        If includeSubDir Then SearchOptionList = SearchOption.AllDirectories

        ' Recupera la lista assoluta di tutti i files cartografici in base 
        ' alle estensioni previste dal gestore. Li mette in un'unica lista
        Dim cartFile As String() = New String() {}
        For Each currentExt As String In App.cExtGdalDemManager
            Dim cartFileByExt() As String = New String() {}
            Try
                ' Each extension is searched separately and appended, so the list is grouped by
                ' extension rather than sorted.
                cartFileByExt = Directory.GetFiles(dirPath, "*" & currentExt, SearchOptionList)
            Catch ex As Exception
                ' A folder error ends the scan and returns only the header and this message; no
                ' counts are written.
                sMess.AppendLine(My.Resources.Messages.DemUnableOpenFolder.Replace("{0}", dirPath))
                Return sMess.ToString
            End Try

            cartFile = cartFile.Concat(cartFileByExt).ToArray
        Next

        For Each fileName As String In cartFile
            ' Legge contenuto del DEM (se è già stato aperto sarà usata l'immagine in memoria)
            Try
                ' A file that fails to open is logged with its exception message and counted as
                ' not indexed; the scan goes on.
                gdalDemManager.OpenFile(fileName)
            Catch ex As Exception
                'Add the error in the message
                sMess.AppendLine(ex.Message)
                notIndexedFilesCount += 1
                Continue For
            End Try

            Dim currentFileExt As String = New IO.FileInfo(fileName).Extension.ToLower
            ' FileInfo.Extension includes the dot and is lower-cased here, so
            ' App.cExtGdalDemManager entries must be lower-case with a leading dot to be found.
            Dim currentIndex As Integer = Array.IndexOf(App.cExtGdalDemManager, currentFileExt)
            If currentIndex >= 0 Then openFilesByExtCount(currentIndex) += 1
        Next

        ' Inserisce il LOG con la lista dei files aperti
        If notIndexedFilesCount <> 0 Then sMess.AppendLine("")
        ' Resource messages use {0} and {1} tokens replaced as plain text, not String.Format
        ' placeholders.
        sMess.AppendLine(My.Resources.Messages.DemFileNotIndexed.Replace("{0}", notIndexedFilesCount.ToString))
        For i = 0 To App.cExtGdalDemManager.Length - 1
            sMess.AppendLine(My.Resources.Messages.DemFileIndexed.Replace("{0}", openFilesByExtCount(i).ToString).Replace("{1}", App.cExtGdalDemManager(i)))
        Next

        sMess.AppendLine("")
        sMess.AppendLine(My.Resources.Messages.IndexedFiles)
        ' This list comes from the manager itself, not from the files found above.
        For Each demInfo As GdalDemManager.DemInfo In gdalDemManager.GetFilesInfo()
            sMess.AppendLine(demInfo.FileName)
        Next

        Return sMess.ToString
    End Function

End Module
