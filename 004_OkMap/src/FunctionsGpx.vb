' Loads, merges and analyses GPS data held in the program's shared gpx model. LoadFileGpx tries
' the entries of gGpxLoads in order: it parses a GPX file directly, parses a remote-device text
' log, or runs an external extract-and-convert chain through a temporary folder and then parses
' the result. MergeFileGpx folds one gpx into another, and the undo/redo routines save gGpxs,
' gToponyms and gPhotos into a 15-slot ring of snapshot files. TrkComputeData and RteComputeData
' walk a track or route point by point, filling per-point arrays and totals in the structures
' declared first; TrkExportCsv and RteExportCsv turn those results into semicolon-separated files.
' Double.MinValue, Integer.MinValue or -1 mark values the data could not supply, and aggregates
' test for these markers before using a value.
Option Strict Off
Option Explicit On
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsStats
Imports System.Drawing
Imports System.IO
Imports System.Text

Friend Module FunctionsGpx
    ''' <summary>
    ''' Result of walking forward or backward along computed track points from one point: distance
    ''' and seconds summed over the spans walked, and the elevation of the point where the walk
    ''' stopped (0 when that point has no elevation).
    ''' </summary>
    Public Structure DistEleTimeType
        Public distance As Double
        Public altitude As Double
        Public timeSecs As Double
    End Structure

    ''' <summary>
    ''' Pairs a parsed gpx with the gGpxLoads entry whose extension and conversion produced it, so
    ''' the caller knows which input format succeeded.
    ''' </summary>
    Public Structure GpxAndFormat
        Public gpx As XsdGpx.gpx
        Public gpxLoad As XsdGpxLoads.gpxLoadType
    End Structure

    ''' <summary>
    ''' Route summary filled by RteComputeData. Distance, time and speed start at Double.MinValue
    ''' and keep it when no point supplies them, and lPoints has one entry per route point in route
    ''' order.
    ''' </summary>
    Public Structure RteComputeDataType
        Public lBounds As XsdGpx.boundsType
        Public lPoints() As RtePointType
        ''' <summary>
        ''' Empty strings stand in for a null name, description or comment; they are set only for
        ''' routes that have at least one point.
        ''' </summary>
        Public lRteName As String
        Public lRteDesc As String
        Public lRteCmt As String
        Public lDisTotal As Double
        ''' <summary>
        ''' Sum of the non-zero time differences between consecutive route points, in seconds; stays
        ''' Double.MinValue when no consecutive pair both carry a time.
        ''' </summary>
        Public lTimTotal As Double
        ''' <summary>
        ''' Times of the first and last route points when those points carry one, Nothing otherwise.
        ''' </summary>
        Public lHouStartTravel As Date
        Public lHouStopTravel As Date
        Public lSpeAverage As Double
    End Structure

    ''' <summary>
    ''' Per-point values measured from the preceding route point; the first point gets 0 for
    ''' distance, time and azimuth.
    ''' </summary>
    Public Structure RtePointType
        Public distanceFromPrev As Double
        Public distanceFromBegin As Double
        Public azimuthFromPrev As Double

        ''' <summary>
        ''' Nothing when the point has no time; timeFromBegin is the running lTimTotal after this
        ''' point and stays 0 until some time has been added.
        ''' </summary>
        Public time As Date
        Public timeFromPrev As Double
        Public timeFromBegin As Double
    End Structure

    ''' <summary>
    ''' Track summary filled by TrkComputeData. lPoints and lDisTotal start at 0, and the other
    ''' numeric fields start at Double.MinValue (Integer.MinValue for heart rate and cadence) and
    ''' keep that marker when the track gives no data for them. lSegments mirrors
    ''' lTrk.trksegCollection index for index.
    ''' </summary>
    Public Structure TrkComputeDataType
        Public lBounds As XsdGpx.boundsType
        ''' <summary>
        ''' Candidate waypoints and toponyms found inside the widened lBounds; Nothing when none
        ''' qualified or when matching was not requested.
        ''' </summary>
        Public lWpt() As TrkWptType
        Public lTop() As TrkTopType
        Public lSegments() As TrkSegmentType
        Public lTrkName As String
        Public lTrkDesc As String
        Public lTrkCmt As String
        ''' <summary>
        ''' Total point count over all segments; fewer than 2 makes TrkComputeData return right
        ''' after initialisation.
        ''' </summary>
        Public lPoints As Integer
        Public lDisTotal As Double
        Public lDisFlat As Double
        Public lDisUphill As Double
        Public lDisDownhill As Double
        Public lTimTotal As Double
        ''' <summary>
        ''' Seconds counted while the 10-point window speed was below 500 per hour (stop), against
        ''' all other elapsed time (lTimMotion); both need point times.
        ''' </summary>
        Public lTimStop As Double
        Public lTimMotion As Double
        ''' <summary>
        ''' Seconds between timed points, split by the sign of the smoothed elevation change into
        ''' flat, uphill and downhill.
        ''' </summary>
        Public lTimFlat As Double
        Public lTimUphill As Double
        Public lTimDownhill As Double
        Public lAltStart As Double
        Public lAltStop As Double
        Public lAltMin As Double
        Public lAltMax As Double
        ''' <summary>
        ''' Sums of positive and of negative smoothed elevation changes, both stored as positive
        ''' magnitudes.
        ''' </summary>
        Public lAltTotUphill As Double
        Public lAltTotDownhill As Double
        Public lHouStartTravel As Date
        Public lHouStopTravel As Date
        Public lSpeAverage As Double
        Public lSpeAverageMotion As Double
        Public lSpeAverageFlat As Double
        Public lSpeAverageUphill As Double
        Public lSpeAverageDownhill As Double
        Public lSpeMin As Double
        Public lSpeMax As Double
        ''' <summary>
        ''' Elevation gained (or lost) per hour of uphill (or downhill) time: 600 climbed in 1800 s
        ''' gives 600 / 0.5 = 1200 per hour.
        ''' </summary>
        Public lRatUphill As Double
        Public lRatDownhill As Double
        Public lRatHillMin As Double
        Public lRatHillMax As Double
        ''' <summary>
        ''' Average slopes from total climb over uphill distance: 100 climbed over 2000 gives 5
        ''' percent, and atan(0.05) gives about 2.86 degrees.
        ''' </summary>
        Public lSloDegAverageUphill As Double
        Public lSloDegAverageDownhill As Double
        Public lSloDegMin As Double
        Public lSloDegMax As Double
        Public lSloPercAverageUphill As Double
        Public lSloPercAverageDownhill As Double
        Public lSloPercMin As Double
        Public lSloPercMax As Double
        Public lExtATempMin As Double
        Public lExtATempMax As Double
        Public lExtWTempMin As Double
        Public lExtWTempMax As Double
        Public lExtDepthStart As Double
        Public lExtDepthStop As Double
        Public lExtDepthMin As Double
        Public lExtDepthMax As Double
        Public lExtHRMin As Integer
        Public lExtHRMax As Integer
        Public lExtCadMin As Integer
        Public lExtCadMax As Integer
        Public lExtSpeedMin As Double
        Public lExtSpeedMax As Double
        ''' <summary>
        ''' Estimate fields first hold running sums of per-point estimates. After the loop they are
        ''' divided by the number of points that had the needed elevation and time, and then fed
        ''' into the kcal, weight and water estimates.
        ''' </summary>
        Public lEstSunExposureMin As Double
        Public lEstSunExposureMax As Double
        Public lEstSunExposureAve As Double
        Public lEstTemperatureMin As Double
        Public lEstTemperatureMax As Double
        Public lEstTemperatureAve As Double
        Public lEstEffortMax As Double
        Public lEstEffortAve As Double
        Public lEstKcal As Double
        Public lEstWeiLostKg As Double
        Public lEstWaterConsumptionMin As Double
        Public lEstWaterConsumptionMax As Double
    End Structure

    ''' <summary>
    ''' Per-point results aligned with the source trkpt at the same segment and point index. Missing
    ''' measurements keep markers: Double.MinValue, Integer.MinValue for extHR and extCad, and -1
    ''' for extCourse and extBearing.
    ''' </summary>
    Public Structure TrkPointType
        Public distanceFromPrev As Double
        Public distanceFromBegin As Double
        Public azimuthFromPrev As Double

        Public time As Date
        Public timeFromPrev As Double
        Public timeFromBegin As Double

        ''' <summary>
        ''' ele keeps Double.MinValue when the point records no elevation, while eleDem is looked up
        ''' from the DEM for every point.
        ''' </summary>
        Public ele As Double
        Public eleDem As Double

        ''' <summary>
        ''' Speed, climb rate and slopes come from a window of about distanceForSlope centred on the
        ''' point, not from the single previous point.
        ''' </summary>
        Public speed As Double
        Public rateHill As Double
        Public slopePerc As Double
        Public slopeDeg As Double

        ''' <summary>
        ''' Copied from the point's TrackPointExtension when the matching Specified flag is set;
        ''' extSpeed is stored as given and converted to a per-hour basis only when exported.
        ''' </summary>
        Public extATemp As Double
        Public extWTemp As Double
        Public extDepth As Double
        Public extHR As Integer
        Public extCad As Integer
        Public extSpeed As Double
        Public extCourse As Decimal
        Public extBearing As Decimal

        ''' <summary>
        ''' Double.MinValue unless the point has both time and elevation; effort needs only
        ''' elevation.
        ''' </summary>
        Public estSunExposure As Double
        Public estTemperature As Double
        Public estEffort As Double

        ''' <summary>
        ''' Filled only on the track point nearest to a waypoint within proximityWpt;
        ''' wptTimeFromPrev and wptDistanceFromPrev measure from the previous such marked point.
        ''' </summary>
        Public wptDescription As String 'waypoint description
        Public wptName As String 'waypoint name
        Public wptDesc As String 'waypoint description field
        Public wptCmt As String 'waypoint comment
        Public wptTimeFromPrev As Double
        Public wptDistanceFromPrev As Double

        ''' <summary>
        ''' Filled only on the single track point nearest to a toponym, when that point lies within
        ''' proximityTop.
        ''' </summary>
        Public topDescription As String 'toponym description
        Public topName As String 'toponym name
        Public topTimeFromPrev As Double
        Public topDistanceFromPrev As Double
    End Structure

    ''' <summary>
    ''' One entry per trkseg; points has one entry per trkpt of that segment and is sized before any
    ''' value is computed.
    ''' </summary>
    Public Structure TrkSegmentType
        Public points() As TrkPointType
    End Structure

    Public Structure TrkTopType
        Public description As String 'toponym description
        Public name As String 'toponym name
        ''' <summary>
        ''' Degrees copied from the toponym and used only for proximity matching against track
        ''' points.
        ''' </summary>
        Public lon As Decimal
        Public lat As Decimal
    End Structure

    Public Structure TrkWptType
        Public description As String 'waypoint description
        Public name As String 'waypoint name
        Public desc As String 'waypoint description field
        Public cmt As String 'waypoint comment
        Public lon As Decimal
        Public lat As Decimal
    End Structure

    ''' <summary>
    ''' Unions the bounds of each loaded gpx file. It starts from inverted extremes so the first
    ''' contributing file sets all four edges, and it skips files for which GetGpxBounds returns
    ''' Nothing. Example: latitudes 45 to 46 and 44.5 to 45.5 give 44.5 to 46.
    ''' </summary>
    Friend Function GetFileGpxBounds() As XsdGpx.boundsType
        Dim lBounds1 As XsdGpx.boundsType = New XsdGpx.boundsType()

        lBounds1.maxlat = Decimal.MinValue
        lBounds1.minlat = Decimal.MaxValue
        lBounds1.maxlon = Decimal.MinValue
        lBounds1.minlon = Decimal.MaxValue

        ' Each file contributes the box GetGpxBounds computes for its gpx; an edge is replaced
        ' only when the new value extends the box.
        For lCont As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
            Dim lBounds2 As XsdGpx.boundsType
            With gGpxs.gpxFileCollection(lCont)
                lBounds2 = GetGpxBounds(.gpxs)
                If IsNothing(lBounds2) Then Continue For 'not a gpx to be considered 
                If lBounds2.maxlat > lBounds1.maxlat Then lBounds1.maxlat = lBounds2.maxlat
                If lBounds2.minlat < lBounds1.minlat Then lBounds1.minlat = lBounds2.minlat
                If lBounds2.maxlon > lBounds1.maxlon Then lBounds1.maxlon = lBounds2.maxlon
                If lBounds2.minlon < lBounds1.minlon Then lBounds1.minlon = lBounds2.minlon
            End With
        Next
        ' When no file contributed, at least one edge still holds its starting extreme, and
        ' Nothing is returned instead of an inverted box.
        If lBounds1.maxlat = Decimal.MinValue Or lBounds1.minlat = Decimal.MaxValue Or lBounds1.maxlon = Decimal.MinValue Or lBounds1.minlon = Decimal.MaxValue Then
            lBounds1 = Nothing
        End If
        Return lBounds1
    End Function

    ''' <summary>
    ''' Same union as GetFileGpxBounds, but built from GetGpxSelectedBounds, so only the selected
    ''' elements of each file count; returns Nothing when nothing is selected anywhere.
    ''' </summary>
    Friend Function GetFileGpxSelectedBounds() As XsdGpx.boundsType
        Dim lBounds1 As XsdGpx.boundsType = New XsdGpx.boundsType()

        lBounds1.maxlat = Decimal.MinValue
        lBounds1.minlat = Decimal.MaxValue
        lBounds1.maxlon = Decimal.MinValue
        lBounds1.minlon = Decimal.MaxValue

        For lCont As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
            Dim lBounds2 As XsdGpx.boundsType
            With gGpxs.gpxFileCollection(lCont)
                lBounds2 = GetGpxSelectedBounds(.gpxs)
                If IsNothing(lBounds2) Then Continue For 'not a gpx to be considered 
                If lBounds2.maxlat > lBounds1.maxlat Then lBounds1.maxlat = lBounds2.maxlat
                If lBounds2.minlat < lBounds1.minlat Then lBounds1.minlat = lBounds2.minlat
                If lBounds2.maxlon > lBounds1.maxlon Then lBounds1.maxlon = lBounds2.maxlon
                If lBounds2.minlon < lBounds1.minlon Then lBounds1.minlon = lBounds2.minlon
            End With
        Next
        If lBounds1.maxlat = Decimal.MinValue Or lBounds1.minlat = Decimal.MaxValue Or lBounds1.maxlon = Decimal.MinValue Or lBounds1.minlon = Decimal.MaxValue Then
            lBounds1 = Nothing
        End If
        Return lBounds1
    End Function

    ''' <summary>
    ''' Tries the gGpxLoads entries in collection order and returns the first whose extension
    ''' matches and whose result holds at least one waypoint, route or track. A direct GPX parse
    ''' error or a converted file that fails to parse throws at once. A rejected device log or a
    ''' converter that exits non-zero moves on to the next entry. If no entry succeeds, FileNotValid
    ''' is thrown.
    ''' </summary>
    Friend Function LoadFileGpx(lFilename As String) As GpxAndFormat
        'il file di lavoro deve avere l'estensione corretta, sennò un errore viene segnalato

        'create data directory if not exists
        Dim lDirDataTemp As String = Application.UserAppDataPath & "\temp\"
        ' The temporary folder holds the extracted archive contents, the generated batch file, its
        ' log and Import.gpx, so each run cleans the pieces it relies on before reusing them.
        Dim di As New IO.DirectoryInfo(lDirDataTemp)
        If Not (di.Exists) Then System.IO.Directory.CreateDirectory(lDirDataTemp)

        ' Only the extension is read from fi; the file itself is not opened here.
        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(lFilename)

        Dim lGpx As XsdGpx.gpx = Nothing
        Dim lGpxLoadType As XsdGpxLoads.gpxLoadType = Nothing

        For i As Integer = 0 To gGpxLoads.gpxLoadCollection.Count - 1
            Dim lGpxConv As XsdGpx.gpx = Nothing
            With gGpxLoads.gpxLoadCollection(i)
                Dim lFileExt As String = fi.Extension
                ' The extension loses its leading dot and is lower-cased before the comparison,
                ' while .fileExtension is compared as stored, so 'Trip.GPX' gives 'gpx'. A name
                ' without an extension matches no entry.
                If lFileExt = "" OrElse lFileExt.Substring(1).ToLower <> .fileExtension Then Continue For
                ' An empty command means the file is read in-process; any other command is handed
                ' to the external converter as its input format.
                Select Case .command
                    Case ""
                        Select Case .fileFormat
                            Case "GPS eXchange"
                                Try
                                    ' A GPX parse failure throws immediately, so later entries
                                    ' with the same extension are not tried.
                                    lGpxConv = LoadGpx(lFilename)
                                Catch ex As Exception
                                    Throw New Exception(My.Resources.Messages.FileGpxNotValid.Replace("{0}", lFilename) & vbCrLf & ex.Message)
                                End Try
                            Case "OkMap remote devices log"
                                Try
                                    ' A log that cannot be parsed only leaves lGpxConv Nothing, so
                                    ' the loop can try another entry with the same extension.
                                    lGpxConv = ConvertOkMapLogToGpx(lFilename)
                                Catch ex As Exception
                                    lGpxConv = Nothing 'to look for another format with valid extension
                                End Try
                        End Select
                    Case Else
                        Dim lFileUnzipExtension As String() = Nothing
                        ' A set unzipExtension marks the input as an archive. It is extracted into
                        ' the temp folder, and the converter then reads the first extracted file
                        ' with that extension.
                        If .unzipExtension <> "" Then
                            'file compressi
                            'cancella eventuali file pregressi
                            If Directory.GetFiles(lDirDataTemp, "*." & .unzipExtension).Length > 0 Then
                                ' Stale files with the same extension are deleted first, so the
                                ' check after extraction sees only files from this archive.
                                Kill(lDirDataTemp & "*." & .unzipExtension)
                            End If

                            ' 7za.exe is looked for in a 7zip folder beside the application folder;
                            ' without it, the 7za installed on the system (PATH).
                            Dim lApp As String = Application.StartupPath & "\..\7zip\7za.exe"
                            If Not File.Exists(lApp) Then lApp = "7za"
                            ' The command line is the extract command, the quoted archive path,
                            ' and -o followed by the quoted temp folder, so paths with spaces stay
                            ' whole.
                            Dim lArg As String = ""
                            lArg &= "x """ & lFilename & """ " 'estrai
                            lArg &= "-o""" & lDirDataTemp & """ " 'nella directory di lavoro
                            Using myProcess As New Process
                                myProcess.StartInfo.FileName = lApp
                                ' Backslashes are replaced with the platform directory separator,
                                ' which on Windows leaves them as they are.
                                myProcess.StartInfo.Arguments = lArg.Replace("\"c, Path.DirectorySeparatorChar)
                                myProcess.StartInfo.UseShellExecute = False
                                myProcess.StartInfo.RedirectStandardError = True
                                myProcess.StartInfo.CreateNoWindow = True
                                myProcess.Start()

                                ' Standard error is read to the end before polling, so the child
                                ' cannot stall on a full error pipe.
                                Dim lErrorS = myProcess.StandardError.ReadToEnd()

                                While Not myProcess.HasExited
                                    System.Threading.Thread.Sleep(100)
                                End While
                            End Using

                            ' Extracted files are looked up in the same temp folder by the unzip
                            ' extension.
                            lFileUnzipExtension = Directory.GetFiles(Application.UserAppDataPath & "\temp\", "*." & .unzipExtension)
                            ' When no file with the expected extension was extracted, the failure
                            ' is reported as an unzip error with the ' -1' suffix.
                            If lFileUnzipExtension.Length = 0 Then Throw New Exception(My.Resources.Messages.ErrUnZip & " -1")
                        End If
                        If File.Exists(lDirDataTemp & "Import.gpx") Then
                            ' An old Import.gpx is removed so that the file loaded after the
                            ' converter runs can only come from this run.
                            Kill(lDirDataTemp & "Import.gpx")
                        End If

                        'auto convert file to Gpx format
                        Dim lFileBat As String = lDirDataTemp & "gpsBabel.bat"
                        Using fs As FileStream = New FileStream(lFileBat, FileMode.Create, FileAccess.Write, FileShare.None)
                            ' The batch text is encoded with code page 850, so non-ASCII
                            ' characters in paths are written as single OEM bytes rather than
                            ' multi-byte sequences.
                            Using outputFile As New StreamWriter(fs, Encoding.GetEncoding(850)) 'Codepage: OEM Multilingual Latin 1
                                ' The prerequisites text comes first in the batch, ahead of the
                                ' converter command line.
                                outputFile.Write(gOSGeo4WPrerequisites)
                                outputFile.Write("""" & gDirOSGeo4W & "\bin\gpsbabel.exe""")
                                outputFile.Write(" -p """" ")
                                ' .command supplies the converter's input format after -i.
                                outputFile.Write("-i " & .command & " ")
                                If .unzipExtension = "" Then
                                    ' Percent signs are doubled because batch files expand percent
                                    ' sequences; a path such as 'a%1b' would otherwise be altered
                                    ' when the batch runs.
                                    outputFile.Write("-f """ & lFilename.Replace("%", "%%") & """ ")
                                Else
                                    outputFile.Write("-f """ & lFileUnzipExtension(0).Replace("%", "%%") & """ ")
                                End If
                                ' Output is GPX 1.1 written to Import.gpx in the temp folder, and
                                ' the converter's standard output goes to gpsBabel.log there.
                                outputFile.Write("-o gpx,gpxver=1.1 ")
                                outputFile.Write("-F """ & lDirDataTemp & "Import.gpx"" ")
                                outputFile.Write(" > """ & DirSlash(lDirDataTemp) & "gpsBabel.log""" & vbCrLf)

                            End Using
                        End Using

                        Using myProcess As New Process
                            myProcess.StartInfo.FileName = App.ComSpec()
                            ' /c makes the command interpreter run the batch and exit, so the wait
                            ' below ends when the conversion does.
                            myProcess.StartInfo.Arguments = "/c """ & lDirDataTemp & "gpsBabel.bat"""
                            myProcess.StartInfo.UseShellExecute = False
                            myProcess.StartInfo.RedirectStandardError = True
                            myProcess.StartInfo.RedirectStandardOutput = True
                            myProcess.StartInfo.CreateNoWindow = True
                            myProcess.Start()

                            Dim lErrorS = myProcess.StandardError.ReadToEnd()

                            While Not myProcess.HasExited
                                System.Threading.Thread.Sleep(100)
                            End While

                            ' Only exit code 0 goes on to loading; any other code skips to the
                            ' next entry.
                            If myProcess.ExitCode = 0 Then
                            Else
                                Continue For
                            End If
                        End Using


                        'loading gpx file
                        Try
                            ' A converted file that fails to parse throws at once, and the message
                            ' names the original file rather than Import.gpx.
                            lGpxConv = LoadGpx(lDirDataTemp & "Import.gpx")
                        Catch ex As Exception
                            Throw New Exception(My.Resources.Messages.FileNotValid.Replace("{0}", lFilename) & vbCrLf & ex.Message)
                        End Try


                End Select

                ' The check adds up the number of waypoints, routes and tracks, not their points;
                ' zero means the format produced an empty gpx, and the next entry is tried.
                If Not IsNothing(lGpxConv) Then
                    'verify ok
                    Dim lPoints As Integer = 0
                    If Not IsNothing(lGpxConv.wptCollection) Then lPoints += lGpxConv.wptCollection.Count
                    If Not IsNothing(lGpxConv.rteCollection) Then lPoints += lGpxConv.rteCollection.Count
                    If Not IsNothing(lGpxConv.trkCollection) Then lPoints += lGpxConv.trkCollection.Count
                    If lPoints > 0 Then
                        'at least a waypoint or track or route is available
                        RemoveGpxExtensions(lGpxConv)

                        ' The accepted gpx and its load entry are kept and the loop stops, so the
                        ' first working entry wins.
                        lGpx = lGpxConv
                        lGpxLoadType = ObjectCopy(gGpxLoads.gpxLoadCollection(i))
                        Exit For
                    End If
                End If
            End With
        Next

        ' Reached with lGpx still Nothing when no entry matched the extension, every attempt
        ' failed, or each result was empty.
        If IsNothing(lGpx) Then Throw New Exception(My.Resources.Messages.FileNotValid.Replace("{0}", lFilename))
        Return New GpxAndFormat With {.gpx = lGpx, .gpxLoad = lGpxLoadType}
    End Function

    ''' <summary>
    ''' Builds a gpx from a text log with one semicolon-separated record per line. 'T' records
    ''' become track points grouped by track Id, 'W' records become waypoints, and other record
    ''' types are parsed but ignored. Lines that RemoteDataType cannot parse are skipped, and if
    ''' none parse FileNotValid is thrown, which lets LoadFileGpx move on from files that are not
    ''' logs.
    ''' </summary>
    Friend Function ConvertOkMapLogToGpx(filename As String) As XsdGpx.gpx
        Dim lGpx As XsdGpx.gpx = New XsdGpx.gpx()


        ' The file is read whole with FileShare.None, so if another process holds it open for
        ' writing the open fails and the caller treats the file as not a log.
        Dim lFile As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.None)
        Dim lStreamReader As StreamReader = New StreamReader(lFile)
        Dim lContent As String = lStreamReader.ReadToEnd()
        lStreamReader.Close()
        lFile.Close()
        lFile = Nothing

        ' Splitting on LF and then removing CR handles both LF and CRLF endings; the blank lines
        ' this leaves are skipped.
        Dim lRows As String() = lContent.Split(ControlChars.Lf)
        Dim lValid As Boolean = False

        For lCont1 As Integer = 0 To lRows.Length - 1
            Dim lRow As String = lRows(lCont1).Replace(vbCr, "")
            If lRow = "" Then Continue For

            Dim lsep As Char = ";"

            Dim lParts As String() = lRow.Split(lsep)
            If lParts.Length = 0 Then
                Continue For
            End If

            Dim lDataRemote As FunctionsServer.RemoteDataType = Nothing
            Try
                ' The constructor parses the fields; an exception marks the row as not a record
                ' and the row is skipped.
                lDataRemote = New FunctionsServer.RemoteDataType(lParts)
                ' One accepted row is enough to treat the file as a log.
                lValid = True
            Catch ex As Exception

                Continue For
            End Try

            Select Case lDataRemote.RecordType
                Case "T" 'track
                    'cerca l'eventuale trk da aggiornare
                    Dim lTrkNum As Integer = -1
                    For lCont3 As Integer = 0 To lGpx.trkCollection.Count - 1
                        If lGpx.trkCollection(lCont3).name = lDataRemote.Id Then
                            lTrkNum = lCont3
                            Exit For
                        End If
                    Next

                    If lTrkNum = -1 Then
                        'crea nuova traccia
                        Dim lTrk As XsdGpx.trkType = New XsdGpx.trkType()

                        lTrk.name = lDataRemote.Id

                        ' -1 for width and Integer.MinValue for color mean the record gave none,
                        ' so the track keeps its defaults.
                        If lDataRemote.TrackWidth <> -1 Then
                            lTrk.extensions.line.width = lDataRemote.TrackWidth
                        End If

                        If lDataRemote.TrackColor <> Integer.MinValue Then
                            lTrk.extensions.line.color = ColorToRgb(Color.FromArgb(lDataRemote.TrackColor))
                        End If

                        lGpx.trkCollection.Add(lTrk)
                        ' A new track always starts with one empty segment so the point added
                        ' below has a segment to go into.
                        lTrkNum = lGpx.trkCollection.Count - 1
                        Dim lTrkseg As XsdGpx.trksegType = New XsdGpx.trksegType()
                        lGpx.trkCollection(lTrkNum).trksegCollection.Add(lTrkseg)
                    Else
                        ' NewSegment opens a further segment on an existing track; otherwise the
                        ' point joins that track's last segment.
                        If lDataRemote.NewSegment Then 'start a new segment
                            'crea un nuovo segmento
                            Dim lTrkseg As XsdGpx.trksegType = New XsdGpx.trksegType()
                            lGpx.trkCollection(lTrkNum).trksegCollection.Add(lTrkseg)
                        End If
                    End If
                    Dim lTrkSegNum As Integer = lGpx.trkCollection(lTrkNum).trksegCollection.Count - 1
                    Dim lTrkPt As XsdGpx.wptType = New XsdGpx.wptType()

                    ' Record coordinates are converted from gNmeDatum to gGpxDatum in radians and
                    ' stored in degrees.
                    Dim lWGSCoord As GeoCoordRad = ConvDatum(lDataRemote.GeoCoordRad, gNmeDatum, gGpxDatum)

                    lTrkPt.lat = RadToDeg(lWGSCoord.Latitude)
                    lTrkPt.lon = RadToDeg(lWGSCoord.Longitude)
                    ' Time and elevation are written only when present; a Nothing time or a
                    ' Double.MinValue altitude means absent.
                    If lDataRemote.Time <> Nothing Then lTrkPt.time = lDataRemote.Time
                    If lDataRemote.AltSea <> Double.MinValue Then lTrkPt.ele = lDataRemote.AltSea

                    'description field
                    Dim lDescription As String = ""
                    lDescription &= "lat=" & RadToDeg(lWGSCoord.Latitude).ToString(gAppUSCultureInfo.NumberFormat)
                    lDescription &= ", lon=" & RadToDeg(lWGSCoord.Longitude).ToString(gAppUSCultureInfo.NumberFormat)
                    If lDataRemote.AltSea <> Double.MinValue Then lDescription &= ", alt=" & lDataRemote.AltSea.ToString(gAppUSCultureInfo.NumberFormat) & " m"
                    If lDataRemote.Speed <> Double.MinValue Then lDescription &= ", speed=" & lDataRemote.Speed.ToString(gAppUSCultureInfo.NumberFormat) & " km/h"
                    If lDataRemote.Course <> Double.MinValue Then lDescription &= ", course=" & lDataRemote.Course.ToString(gAppUSCultureInfo.NumberFormat) & "°"
                    If lDataRemote.HeadingT <> Double.MinValue Then lDescription &= ", heading(T)=" & lDataRemote.HeadingT.ToString(gAppUSCultureInfo.NumberFormat) & "°"
                    If lDataRemote.HeadingM <> Double.MinValue Then lDescription &= ", heading(M)=" & lDataRemote.HeadingM.ToString(gAppUSCultureInfo.NumberFormat) & "°"
                    lTrkPt.desc = lDescription

                    lGpx.trkCollection(lTrkNum).trksegCollection(lTrkSegNum).trkptCollection.Add(lTrkPt)
                Case "W" 'waypoint
                    Dim lWpt As XsdGpx.wptType = New XsdGpx.wptType()

                    lWpt.name = lDataRemote.Name
                    lWpt.cmt = lDataRemote.Comment
                    lWpt.desc = lDataRemote.Description
                    lWpt.src = lDataRemote.Source
                    ' Links arrive encoded in one string and are decoded into the collection; a
                    ' saved image replaces them further down.
                    lWpt.linkCollection = DecodeGpxLinks(lDataRemote.Link)
                    lWpt.sym = lDataRemote.Symbol
                    lWpt.type = lDataRemote.Type

                    Dim lWGSCoord As GeoCoordRad = ConvDatum(lDataRemote.GeoCoordRad, gNmeDatum, gGpxDatum)

                    lWpt.lat = RadToDeg(lWGSCoord.Latitude)
                    lWpt.lon = RadToDeg(lWGSCoord.Longitude)
                    If lDataRemote.Time <> Nothing Then lWpt.time = lDataRemote.Time
                    If lDataRemote.AltSea <> Double.MinValue Then lWpt.ele = lDataRemote.AltSea

                    'remote device
                    If lDataRemote.PosBitmap <> "" Then lWpt.extensions.wptoptions.posBitmap = lDataRemote.PosBitmap
                    ' The proximity-circle settings use -1 or Integer.MinValue for absent and are
                    ' copied only when given.
                    If lDataRemote.ProxCircleWidthMeters <> -1 Then lWpt.extensions.wptoptions.proxCircle.widthMeters = lDataRemote.ProxCircleWidthMeters
                    If lDataRemote.ProxCircleFillColor <> Integer.MinValue Then lWpt.extensions.wptoptions.proxCircle.fill.color = ColorToRgb(Color.FromArgb(lDataRemote.ProxCircleFillColor))
                    If lDataRemote.ProxCircleFillOpacity <> -1 Then lWpt.extensions.wptoptions.proxCircle.fill.opacity = lDataRemote.ProxCircleFillOpacity

                    'image
                    If lDataRemote.ImageName <> "" AndAlso lDataRemote.ImageBase64String <> "" Then
                        Dim lImg As Bitmap = Nothing
                        Try
                            ' A bad Base64 string or unreadable image data leaves lImg Nothing,
                            ' and the waypoint is then kept without an image.
                            Dim bytes() As Byte = Convert.FromBase64String(lDataRemote.ImageBase64String)
                            Using ms As New MemoryStream(bytes)
                                lImg = New Bitmap(ms)
                            End Using
                        Catch ex As Exception
                        End Try
                        Dim lImgFree As ImgFreeimage.ImgFreeimage = Nothing
                        If Not IsNothing(lImg) Then
                            Try
                                ' The image is wrapped in ImgFreeimage, after which the bitmap is
                                ' disposed; a failure leaves lImgFree Nothing and nothing is
                                ' saved.
                                lImgFree = New ImgFreeimage.ImgFreeimage(lImg)
                            Catch ex As Exception
                            End Try
                        End If
                        If Not IsNothing(lImg) Then lImg.Dispose()
                        If Not IsNothing(lImgFree) Then
                            Dim lOkDir As Boolean = False
                            Try
                                ' A missing or inaccessible photo folder leaves lOkDir False, and
                                ' no image file is written.
                                lOkDir = New DirectoryInfo(gDirPho).Exists
                            Catch ex As Exception
                            End Try
                            Dim lPathToImageFile As String = ""
                            If lOkDir Then
                                lPathToImageFile = Path.Combine(gDirPho, lDataRemote.ImageName)
                                ' The combined path must still resolve inside gDirPho, so an
                                ' ImageName such as '..\x.jpg' or an absolute path does not lead
                                ' to a file written outside that folder.
                                lOkDir = IsPathInDirectory(lPathToImageFile, gDirPho)
                            End If
                            If lOkDir Then
                                ' The file is saved before the rescale below, so it keeps the
                                ' full-size image while only the preview is shrunk.
                                lImgFree.Save(lPathToImageFile, 0, 100)

                                'link to the saved original image 
                                lWpt.linkCollection.Clear()
                                Dim lLink As XsdGpx.linkType = New XsdGpx.linkType()
                                lLink.href = lPathToImageFile
                                lWpt.linkCollection.Add(lLink)

                                ' Size records the full image dimensions, read before rescaling;
                                ' the link now points only at the saved file.
                                lWpt.extensions.wptoptions.size.width = lImgFree.GetSize().Width
                                lWpt.extensions.wptoptions.size.height = lImgFree.GetSize().Height

                                'orientamento
                                If lDataRemote.ImageDirection <> Double.MinValue Then lWpt.extensions.wptoptions.direction = lDataRemote.ImageDirection
                                If lDataRemote.ImageDirectionRef <> "" Then lWpt.extensions.wptoptions.directionRef = lDataRemote.ImageDirectionRef

                                'create a preview image 
                                Dim lScale As Double
                                ' The scale makes the longer side equal to previewWidth. A
                                ' 4000×3000 image with previewWidth 200 gives 0.05, passed as 5
                                ' percent, which produces 200×150.
                                If lImgFree.GetSize().Width >= lImgFree.GetSize().Height Then
                                    lScale = gPreferences.photo.previewWidth / lImgFree.GetSize().Width
                                Else
                                    lScale = gPreferences.photo.previewWidth / lImgFree.GetSize().Height
                                End If
                                lImgFree.Rescale(lScale * 100, ImgFreeimage.FunctionsFreeimage.ImageFilter.BiCubic)
                                ' The rescaled image is copied out, encoded as JPEG and stored as
                                ' Base64 in the waypoint's image extension.
                                Dim img2 As Bitmap = lImgFree.GetBitmap(New Rectangle(0, 0, lImgFree.GetSize().Width, lImgFree.GetSize().Height))
                                Dim mstream As New MemoryStream()
                                img2.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
                                lWpt.extensions.wptoptions.image = Convert.ToBase64String(mstream.ToArray())
                                mstream.Dispose()
                                img2.Dispose()

                                ' lImgFree is disposed on both branches, whether or not the image
                                ' was saved.
                                lImgFree.Dispose()
                            Else
                                lImgFree.Dispose()
                            End If
                        End If
                    End If
                    ' The waypoint is added whether or not an image was saved.
                    lGpx.wptCollection.Add(lWpt)
            End Select
        Next
        ' Raised when not a single row parsed, which includes an empty file.
        If Not lValid Then Throw New Exception(My.Resources.Messages.FileNotValid.Replace("{0}", filename))

        Return lGpx
    End Function

    ''' <summary>
    ''' Returns True only when lPath resolves to a location under lDir. Both paths go through
    ''' GetFullPath so '..' segments are applied, and the directory gets exactly one trailing
    ''' separator so 'C:\photos2\a.jpg' does not match 'C:\photos'. The comparison ignores case, and
    ''' any resolution error returns False.
    ''' </summary>
    Private Function IsPathInDirectory(lPath As String, lDir As String) As Boolean
        Try
            Dim lBase As String = Path.GetFullPath(lDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim lFull As String = Path.GetFullPath(lPath)
            Return lFull.StartsWith(lBase, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the waypoints, routes and tracks of lGpx2 into lGpx1 and returns lGpx1. actionGpx 0
    ''' appends everything. Otherwise items are matched by name: 1 removes the existing match and
    ''' adds the incoming item, 2 keeps the existing item and drops the incoming one, and unmatched
    ''' items are added. Names in lGpx2 are truncated to the preference maximum before being added,
    ''' so lGpx2 is changed as well.
    ''' </summary>
    Friend Function MergeFileGpx(lGpx1 As XsdGpx.gpx, lGpx2 As XsdGpx.gpx, actionGpx As Integer) As XsdGpx.gpx
        Try
            For lCont As Integer = 0 To lGpx2.wptCollection.Count - 1
                If actionGpx = 0 Then
                    'append
                    lGpx2.wptCollection(lCont).name = TruncateTrim(lGpx2.wptCollection(lCont).name, gPreferences.waypoint.nameMaxLen)
                    lGpx1.wptCollection.Add(lGpx2.wptCollection(lCont))
                Else
                    'merge
                    Dim lWptNum As Integer = GetWaypointNum(lGpx1, lGpx2.wptCollection(lCont).name, gPreferences.waypoint.nameMaxLen)
                    If lWptNum > -1 Then
                        If actionGpx = 1 Then
                            'replace
                            lGpx1.wptCollection.RemoveAt(lWptNum)
                            ' A replaced waypoint is removed from its position and the incoming
                            ' one is appended at the end, so collection order changes; routes and
                            ' tracks behave the same way.
                            lGpx2.wptCollection(lCont).name = TruncateTrim(lGpx2.wptCollection(lCont).name, gPreferences.waypoint.nameMaxLen)
                            lGpx1.wptCollection.Add(lGpx2.wptCollection(lCont))
                        ElseIf actionGpx = 2 Then
                            'nothing
                        End If
                    Else
                        lGpx2.wptCollection(lCont).name = TruncateTrim(lGpx2.wptCollection(lCont).name, gPreferences.waypoint.nameMaxLen)
                        lGpx1.wptCollection.Add(lGpx2.wptCollection(lCont))
                    End If
                End If
            Next
            For lCont As Integer = 0 To lGpx2.rteCollection.Count - 1
                If actionGpx = 0 Then
                    'append
                    lGpx2.rteCollection(lCont).name = TruncateTrim(lGpx2.rteCollection(lCont).name, gPreferences.route.nameMaxLen)
                    lGpx1.rteCollection.Add(lGpx2.rteCollection(lCont))
                Else
                    'merge
                    Dim lRteNum As Integer = GetRouteNum(lGpx1, lGpx2.rteCollection(lCont).name, gPreferences.route.nameMaxLen)
                    If lRteNum > -1 Then
                        If actionGpx = 1 Then
                            'replace
                            lGpx1.rteCollection.RemoveAt(lRteNum)
                            lGpx2.rteCollection(lCont).name = TruncateTrim(lGpx2.rteCollection(lCont).name, gPreferences.route.nameMaxLen)
                            lGpx1.rteCollection.Add(lGpx2.rteCollection(lCont))
                        ElseIf actionGpx = 2 Then
                            'nothing
                        End If
                    Else
                        lGpx2.rteCollection(lCont).name = TruncateTrim(lGpx2.rteCollection(lCont).name, gPreferences.route.nameMaxLen)
                        lGpx1.rteCollection.Add(lGpx2.rteCollection(lCont))
                    End If
                End If
            Next
            For lCont As Integer = 0 To lGpx2.trkCollection.Count - 1
                If actionGpx = 0 Then
                    'append
                    lGpx2.trkCollection(lCont).name = TruncateTrim(lGpx2.trkCollection(lCont).name, gPreferences.track.nameMaxLen)
                    lGpx1.trkCollection.Add(lGpx2.trkCollection(lCont))
                Else
                    'merge
                    Dim lTrkNum As Integer = GetTrackNum(lGpx1, lGpx2.trkCollection(lCont).name, gPreferences.track.nameMaxLen)
                    If lTrkNum > -1 Then
                        If actionGpx = 1 Then
                            'replace
                            lGpx1.trkCollection.RemoveAt(lTrkNum)
                            lGpx2.trkCollection(lCont).name = TruncateTrim(lGpx2.trkCollection(lCont).name, gPreferences.track.nameMaxLen)
                            lGpx1.trkCollection.Add(lGpx2.trkCollection(lCont))
                        ElseIf actionGpx = 2 Then
                            'nothing
                        End If
                    Else
                        lGpx2.trkCollection(lCont).name = TruncateTrim(lGpx2.trkCollection(lCont).name, gPreferences.track.nameMaxLen)
                        lGpx1.trkCollection.Add(lGpx2.trkCollection(lCont))
                    End If
                End If
            Next

            ' The bounds of lGpx1 are recalculated once, after all three kinds of item have been
            ' added.
            SetGpxBounds(lGpx1)
            Return lGpx1
        Catch ex As Exception
            ' Any failure is reported as fatal and End terminates the application, so callers
            ' never receive an exception or a partly merged result.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Starts a new undo history by setting the ring pointers to 0 and writing slot 0 with
    ''' snapshots of gGpxs, gToponyms and gPhotos; UndoRedoMemoAction advances from these pointers.
    ''' </summary>
    Friend Sub UndoRedoResetAction()
        Try
            'create data directory if not exists
            Dim lDirActions As String = Application.UserAppDataPath & "\undo\" 'stack directory
            Dim di As New IO.DirectoryInfo(lDirActions)
            If Not (di.Exists) Then System.IO.Directory.CreateDirectory(lDirActions)

            'save undo/redo files
            gRedoInd = 0
            gRedoMin = 0
            gRedoMax = 0
            ' Each slot is three files named by kind and index, such as gpxAction0, topAction0 and
            ' phoAction0, each with its own extension.
            SaveAllGpx(gGpxs, lDirActions & "gpxAction" & gRedoInd.ToString & cExtGpx)
            SaveAllToponyms(gToponyms, lDirActions & "topAction" & gRedoInd.ToString & cExtTop)
            SaveAllPhotos(gPhotos, lDirActions & "phoAction" & gRedoInd.ToString & cExtPho)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current state into the next slot of a 15-slot ring (0 to 14) when undo/redo is
    ''' enabled. gRedoMax is set to the new slot, which discards any redo beyond it. When the ring
    ''' is full, gRedoMin moves one ahead so the oldest snapshot is overwritten. Example: after a
    ''' reset (0,0,0), fourteen saves reach slot 14; the next save goes to slot 0 and pushes
    ''' gRedoMin to 1.
    ''' </summary>
    Friend Sub UndoRedoMemoAction()
        Try
            ' With the preference off nothing is saved and the pointers stay as they are.
            If Not gPreferences.general.undoRedoOnGpxChanges Then Exit Sub
            'increment action
            If gRedoInd = 14 Then gRedoInd = 0 Else gRedoInd += 1
            gRedoMax = gRedoInd
            ' Equal min and max means the new slot has caught up with the oldest kept one, so min
            ' advances and wraps from 14 to 0.
            If gRedoMin = gRedoMax Then
                If gRedoMin = 14 Then gRedoMin = 0 Else gRedoMin = gRedoMax + 1
            End If

            'create data directory if not exists
            Dim lDirActions As String = Application.UserAppDataPath & "\undo\" 'stack directory
            Dim di As New IO.DirectoryInfo(lDirActions)
            If Not (di.Exists) Then System.IO.Directory.CreateDirectory(lDirActions)

            'save undo/redo files
            SaveAllGpx(gGpxs, lDirActions & "gpxAction" & gRedoInd.ToString & cExtGpx)
            SaveAllToponyms(gToponyms, lDirActions & "topAction" & gRedoInd.ToString & cExtTop)
            SaveAllPhotos(gPhotos, lDirActions & "phoAction" & gRedoInd.ToString & cExtPho)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first entry whose fileFormat equals fileFormat ignoring case, or Nothing for a
    ''' null format or no match.
    ''' </summary>
    Friend Function GetGpxLoadByFormat(GpxLoads As XsdGpxLoads.gpxLoads, fileFormat As String) As XsdGpxLoads.gpxLoadType
        Try
            If IsNothing(fileFormat) Then Return Nothing
            For lCont As Integer = 0 To GpxLoads.gpxLoadCollection.Count - 1
                If GpxLoads.gpxLoadCollection(lCont).fileFormat.ToLower = fileFormat.ToLower Then
                    Return GpxLoads.gpxLoadCollection(lCont)
                End If
            Next
            Return Nothing
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Computes track statistics in two passes over the points. The first pass fills each point's
    ''' distance, time, azimuth, elevation, DEM elevation and extension values and builds totals,
    ''' min/max values and the flat/uphill/downhill split. The second pass uses those per-point
    ''' values to derive windowed speed, climb rate, slope and the sun, temperature and effort
    ''' estimates. Waypoints and toponyms are optionally collected before the passes and attached to
    ''' their nearest points afterwards.
    ''' </summary>
    Friend Function TrkComputeData(lTrk As XsdGpx.trkType, lComputeWpt As Boolean, lComputeTop As Boolean) As TrkComputeDataType
        Dim lTrkComputeData As TrkComputeDataType = Nothing

        'initialize lTrkComputeData
        lTrkComputeData.lTrkName = If(IsNothing(lTrk.name), "", lTrk.name)
        lTrkComputeData.lTrkDesc = If(IsNothing(lTrk.desc), "", lTrk.desc)
        lTrkComputeData.lTrkCmt = If(IsNothing(lTrk.cmt), "", lTrk.cmt)
        lTrkComputeData.lPoints = 0
        lTrkComputeData.lDisTotal = 0
        lTrkComputeData.lDisFlat = Double.MinValue
        lTrkComputeData.lDisUphill = Double.MinValue
        lTrkComputeData.lDisDownhill = Double.MinValue
        lTrkComputeData.lTimTotal = Double.MinValue
        lTrkComputeData.lTimStop = Double.MinValue
        lTrkComputeData.lTimMotion = Double.MinValue
        lTrkComputeData.lTimFlat = Double.MinValue
        lTrkComputeData.lTimUphill = Double.MinValue
        lTrkComputeData.lTimDownhill = Double.MinValue
        lTrkComputeData.lAltStart = Double.MinValue
        lTrkComputeData.lAltStop = Double.MinValue
        lTrkComputeData.lAltMin = Double.MinValue
        lTrkComputeData.lAltMax = Double.MinValue
        lTrkComputeData.lAltTotUphill = Double.MinValue
        lTrkComputeData.lAltTotDownhill = Double.MinValue
        lTrkComputeData.lHouStartTravel = Nothing
        lTrkComputeData.lHouStopTravel = Nothing
        lTrkComputeData.lSpeAverage = Double.MinValue
        lTrkComputeData.lSpeAverageMotion = Double.MinValue
        lTrkComputeData.lSpeAverageFlat = Double.MinValue
        lTrkComputeData.lSpeAverageUphill = Double.MinValue
        lTrkComputeData.lSpeAverageDownhill = Double.MinValue
        lTrkComputeData.lSpeMin = Double.MinValue
        lTrkComputeData.lSpeMax = Double.MinValue
        lTrkComputeData.lRatUphill = Double.MinValue
        lTrkComputeData.lRatDownhill = Double.MinValue
        lTrkComputeData.lRatHillMin = Double.MinValue
        lTrkComputeData.lRatHillMax = Double.MinValue
        lTrkComputeData.lSloDegAverageUphill = Double.MinValue
        lTrkComputeData.lSloDegAverageDownhill = Double.MinValue
        lTrkComputeData.lSloDegMin = Double.MinValue
        lTrkComputeData.lSloDegMax = Double.MinValue
        lTrkComputeData.lSloPercAverageUphill = Double.MinValue
        lTrkComputeData.lSloPercAverageDownhill = Double.MinValue
        lTrkComputeData.lSloPercMin = Double.MinValue
        lTrkComputeData.lSloPercMax = Double.MinValue
        lTrkComputeData.lExtATempMin = Double.MinValue
        lTrkComputeData.lExtATempMax = Double.MinValue
        lTrkComputeData.lExtWTempMin = Double.MinValue
        lTrkComputeData.lExtWTempMax = Double.MinValue
        lTrkComputeData.lExtDepthStart = Double.MinValue
        lTrkComputeData.lExtDepthStop = Double.MinValue
        lTrkComputeData.lExtDepthMin = Double.MinValue
        lTrkComputeData.lExtDepthMax = Double.MinValue
        lTrkComputeData.lExtHRMin = Integer.MinValue
        lTrkComputeData.lExtHRMax = Integer.MinValue
        lTrkComputeData.lExtCadMin = Integer.MinValue
        lTrkComputeData.lExtCadMax = Integer.MinValue
        lTrkComputeData.lExtSpeedMin = Double.MinValue
        lTrkComputeData.lExtSpeedMax = Double.MinValue
        lTrkComputeData.lEstSunExposureMin = Double.MinValue
        lTrkComputeData.lEstSunExposureMax = Double.MinValue
        lTrkComputeData.lEstSunExposureAve = Double.MinValue
        lTrkComputeData.lEstTemperatureMin = Double.MinValue
        lTrkComputeData.lEstTemperatureMax = Double.MinValue
        lTrkComputeData.lEstTemperatureAve = Double.MinValue
        lTrkComputeData.lEstEffortMax = Double.MinValue
        lTrkComputeData.lEstEffortAve = Double.MinValue
        lTrkComputeData.lEstKcal = Double.MinValue
        lTrkComputeData.lEstWeiLostKg = Double.MinValue
        lTrkComputeData.lEstWaterConsumptionMin = Double.MinValue
        lTrkComputeData.lEstWaterConsumptionMax = Double.MinValue
        lTrkComputeData.lPoints = 0
        ' The per-point arrays are sized here, before the early return, so lSegments mirrors the
        ' track's shape even when nothing else is computed.
        ReDim lTrkComputeData.lSegments(lTrk.trksegCollection.Count - 1)
        For i As Integer = 0 To lTrk.trksegCollection.Count - 1
            lTrkComputeData.lPoints += lTrk.trksegCollection(i).trkptCollection.Count
            ReDim lTrkComputeData.lSegments(i).points(lTrk.trksegCollection(i).trkptCollection.Count - 1)
        Next
        ' With one point or none, every statistic keeps its initial marker and no per-point value
        ' is filled.
        If lTrkComputeData.lPoints < 2 Then 'needed to write at least a line (2 points)
            Return lTrkComputeData
        End If

        'get type of activity for computing kcal
        Dim lActivityEnum As Activity = Activity.trekking
        ' The activity used for kcal, effort and water comes from the preference ('bike', 'car',
        ' anything else trekking). A track's own activity replaces it when set, and unknown values
        ' there also mean trekking.
        Select Case gPreferences.statistic.activity
            Case "bike"
                lActivityEnum = Activity.bike
            Case "car"
                lActivityEnum = Activity.car
        End Select
        If Not IsNothing(lTrk.extensions.trkoptions.activity) Then
            'overwrite activity
            Select Case lTrk.extensions.trkoptions.activity
                Case "bike"
                    lActivityEnum = Activity.bike
                Case "car"
                    lActivityEnum = Activity.car
                Case Else
                    lActivityEnum = Activity.trekking
            End Select
        End If

        'bounds
        lTrkComputeData = TrkSetBounds(lTrk, lTrkComputeData)
        If lComputeWpt Then
            lTrkComputeData = TrkSetWaypoints(lTrkComputeData)
        End If
        If lComputeTop Then
            lTrkComputeData = TrkSetToponyms(lTrkComputeData)
        End If

        'compute data
        Dim lAltitudePrev As Double = Double.MinValue
        Dim lTimePrev As Date
        Dim lArray As New ArrayList
        For lCont1 As Integer = 0 To lTrk.trksegCollection.Count - 1
            For lCont2 As Integer = 0 To lTrk.trksegCollection(lCont1).trkptCollection.Count - 1
                With lTrk.trksegCollection(lCont1).trkptCollection(lCont2)
                    If lCont1 = 0 And lCont2 = 0 Then
                        If .ptimeSpecified Then lTrkComputeData.lHouStartTravel = .time
                        If .peleSpecified Then lTrkComputeData.lAltStart = CDbl(.ele)
                    End If
                    If lCont1 = lTrk.trksegCollection.Count - 1 And lCont2 = lTrk.trksegCollection(lCont1).trkptCollection.Count - 1 Then
                        If .ptimeSpecified Then lTrkComputeData.lHouStopTravel = .time
                        If .peleSpecified Then lTrkComputeData.lAltStop = CDbl(.ele)
                    End If

                    'keep the last 10 points of the segment
                    If lCont2 = 0 Then lArray.Clear()
                    lArray.Add(lTrk.trksegCollection(lCont1).trkptCollection(lCont2))
                    If lArray.Count > 10 Then lArray.RemoveAt(0)

                    'compute speed for skip the unuseful points
                    Dim lSpeedB As Double = Double.MinValue
                    Dim lDistB As Double = Double.MinValue
                    Dim lTimeB As Double = Double.MinValue
                    Dim lUseSpeedB As Boolean = True
                    ' A speed is measured only with a full 10-point window, from the straight
                    ' distance between its first and last points over their time difference; 300
                    ' over 180 s gives 300 / 180 × 3600 = 6000 per hour.
                    If lArray.Count = 10 Then
                        Dim lWptStartB As XsdGpx.wptType = CType(lArray.Item(0), XsdGpx.wptType)
                        Dim lWptStopB As XsdGpx.wptType = CType(lArray.Item(lArray.Count - 1), XsdGpx.wptType)
                        Dim lGeoStartB As GeoCoordRad = New GeoCoordRad(DegToRad(lWptStartB.lon), DegToRad(lWptStartB.lat), 0)
                        Dim lGeoStopB As GeoCoordRad = New GeoCoordRad(DegToRad(lWptStopB.lon), DegToRad(lWptStopB.lat), 0)
                        lDistB = OrthodromicDistance(lGeoStartB, lGeoStopB, gGpxDatum)
                        If lWptStartB.ptimeSpecified And lWptStopB.ptimeSpecified Then
                            lTimeB = (lWptStopB.time - lWptStartB.time).TotalMilliseconds / 1000
                        End If
                        If lDistB <> Double.MinValue And lTimeB <> Double.MinValue Then
                            ' Zero elapsed time across the window gives speed 0, which then counts
                            ' as a stop.
                            If lTimeB = 0 Then lSpeedB = 0 Else lSpeedB = lDistB / lTimeB * 3600
                        End If
                        ' A window speed below 500 per hour marks this point's time as stop time.
                        ' Points before the window fills, windows without times and faster windows
                        ' count as motion.
                        If lSpeedB <> Double.MinValue AndAlso lSpeedB < 500 Then lUseSpeedB = False
                    End If


                    ' lSpeMin and lSpeMax come from these window speeds, not from the per-point
                    ' speeds of the second pass.
                    If lSpeedB <> Double.MinValue Then
                        If lTrkComputeData.lSpeMin = Double.MinValue OrElse lSpeedB < lTrkComputeData.lSpeMin Then lTrkComputeData.lSpeMin = lSpeedB
                        If lTrkComputeData.lSpeMax = Double.MinValue OrElse lSpeedB > lTrkComputeData.lSpeMax Then lTrkComputeData.lSpeMax = lSpeedB
                    End If

                    'compute distance from previous point
                    Dim lDist As Double = TrkCalcDist(lTrk, lCont1, lCont2)
                    If lTrkComputeData.lDisTotal = Double.MinValue Then lTrkComputeData.lDisTotal = 0
                    lTrkComputeData.lDisTotal += lDist
                    lTrkComputeData.lSegments(lCont1).points(lCont2).distanceFromPrev = lDist
                    lTrkComputeData.lSegments(lCont1).points(lCont2).distanceFromBegin = lTrkComputeData.lDisTotal

                    'compute time from previous point
                    Dim lTime As Double = TrkCalcTime(lTrk, lCont1, lCont2)
                    If lTime <> 0 Then
                        If lTrkComputeData.lTimTotal = Double.MinValue Then lTrkComputeData.lTimTotal = 0
                        lTrkComputeData.lTimTotal += lTime
                    End If
                    lTrkComputeData.lSegments(lCont1).points(lCont2).time = If(.ptimeSpecified, .time, Nothing)
                    lTrkComputeData.lSegments(lCont1).points(lCont2).timeFromPrev = lTime
                    ' timeFromBegin stays 0 until some non-zero time has been added to the total.
                    If lTrkComputeData.lTimTotal <> Double.MinValue Then lTrkComputeData.lSegments(lCont1).points(lCont2).timeFromBegin = lTrkComputeData.lTimTotal
                    If lUseSpeedB = False Then 'counts as a stop
                        If lTime <> 0 Then
                            If lTrkComputeData.lTimStop = Double.MinValue Then lTrkComputeData.lTimStop = 0
                            lTrkComputeData.lTimStop += lTime
                        End If
                    Else 'counts as in motion
                        If lTime <> 0 Then
                            If lTrkComputeData.lTimMotion = Double.MinValue Then lTrkComputeData.lTimMotion = 0
                            lTrkComputeData.lTimMotion += lTime
                        End If
                    End If

                    'compute azimuth from previous point
                    lTrkComputeData.lSegments(lCont1).points(lCont2).azimuthFromPrev = TrkCalcAzi(lTrk, lCont1, lCont2)

                    lTrkComputeData.lSegments(lCont1).points(lCont2).ele = Double.MinValue
                    ' Points without elevation keep Double.MinValue and are skipped, so
                    ' lAltitudePrev still refers to the last elevated point.
                    If .peleSpecified Then
                        lTrkComputeData.lSegments(lCont1).points(lCont2).ele = CDbl(.ele)

                        'compute altitude (altitude profile)
                        Dim lAltitude As Decimal = .ele

                        'compute altitude min and max
                        If lTrkComputeData.lAltMin = Double.MinValue OrElse CDbl(lAltitude) < lTrkComputeData.lAltMin Then lTrkComputeData.lAltMin = Convert.ToDouble(lAltitude)
                        If lTrkComputeData.lAltMax = Double.MinValue OrElse CDbl(lAltitude) > lTrkComputeData.lAltMax Then lTrkComputeData.lAltMax = Convert.ToDouble(lAltitude)

                        ' From the second elevated point on, an elevation that is a peak or dip
                        ' against both the previous smoothed value and the next point's elevation
                        ' is replaced by the midpoint of those two. Example: previous 100, current
                        ' 120 and next 104 give 100 + 4 / 2 = 102, so the step counts a climb of 2
                        ' rather than 20.
                        If lAltitudePrev <> Double.MinValue Then
                            'check for an eventual altitude error
                            Dim lCont1p As Integer = lCont1
                            Dim lCont2p As Integer = lCont2 + 1
                            If lCont2p > lTrk.trksegCollection(lCont1).trkptCollection.Count - 1 Then lCont1p += 1 : lCont2p = 0
                            If lCont1p > lTrk.trksegCollection.Count - 1 OrElse lCont2p > lTrk.trksegCollection(lCont1p).trkptCollection.Count - 1 Then
                                lCont1p = -1
                                lCont2p = -1
                            End If
                            If lCont1p > -1 Then
                                If lTrk.trksegCollection(lCont1p).trkptCollection(lCont2p).peleSpecified Then
                                    If (lAltitude < CDec(lAltitudePrev) And lAltitude < lTrk.trksegCollection(lCont1p).trkptCollection(lCont2p).ele) _
                            Or (lAltitude > CDec(lAltitudePrev) And lAltitude > lTrk.trksegCollection(lCont1p).trkptCollection(lCont2p).ele) Then
                                        lAltitude = Math.Min(lTrk.trksegCollection(lCont1p).trkptCollection(lCont2p).ele, CDec(lAltitudePrev)) + Math.Abs(lTrk.trksegCollection(lCont1p).trkptCollection(lCont2p).ele - CDec(lAltitudePrev)) / 2
                                    End If
                                End If
                            End If

                            ' The sign of the smoothed change sorts this step's distance and time
                            ' into flat, uphill or downhill; exactly equal elevations count as
                            ' flat.
                            Dim lAltDiff As Double = Convert.ToDouble(lAltitude) - lAltitudePrev
                            If lAltDiff = 0 Then
                                'altitude is equal
                                If lTrkComputeData.lDisFlat = Double.MinValue Then lTrkComputeData.lDisFlat = 0
                                lTrkComputeData.lDisFlat += lDist
                                ' Time for the split is measured from the last timed point, which
                                ' may lie before the previous point when some points have no time.
                                If lTimePrev <> Nothing AndAlso .ptimeSpecified Then
                                    If lTrkComputeData.lTimFlat = Double.MinValue Then lTrkComputeData.lTimFlat = 0
                                    lTrkComputeData.lTimFlat += (.time - lTimePrev).TotalMilliseconds / 1000
                                End If
                            End If
                            If lAltDiff > 0 Then
                                'altitude increase
                                If lTrkComputeData.lDisUphill = Double.MinValue Then lTrkComputeData.lDisUphill = 0
                                lTrkComputeData.lDisUphill += lDist
                                If lTrkComputeData.lAltTotUphill = Double.MinValue Then lTrkComputeData.lAltTotUphill = 0
                                lTrkComputeData.lAltTotUphill += Math.Abs(lAltDiff)
                                If lTimePrev <> Nothing AndAlso .ptimeSpecified Then
                                    If lTrkComputeData.lTimUphill = Double.MinValue Then lTrkComputeData.lTimUphill = 0
                                    lTrkComputeData.lTimUphill += (.time - lTimePrev).TotalMilliseconds / 1000
                                End If
                            End If
                            If lAltDiff < 0 Then
                                'altitude decrease
                                If lTrkComputeData.lDisDownhill = Double.MinValue Then lTrkComputeData.lDisDownhill = 0
                                lTrkComputeData.lDisDownhill += lDist
                                If lTrkComputeData.lAltTotDownhill = Double.MinValue Then lTrkComputeData.lAltTotDownhill = 0
                                lTrkComputeData.lAltTotDownhill += Math.Abs(lAltDiff)
                                If lTimePrev <> Nothing AndAlso .ptimeSpecified Then
                                    If lTrkComputeData.lTimDownhill = Double.MinValue Then lTrkComputeData.lTimDownhill = 0
                                    lTrkComputeData.lTimDownhill += (.time - lTimePrev).TotalMilliseconds / 1000
                                End If
                            End If
                        End If

                        ' The smoothed value becomes the reference for the next point, so a single
                        ' spike is not counted on both its up and down sides.
                        lAltitudePrev = Convert.ToDouble(lAltitude) 'needed for altitude variation
                    End If
                    If .ptimeSpecified Then lTimePrev = .time

                    'compute altitude from DEM
                    Dim lGeoCoord As New FunctionsCoord.GeoCoordRad(DegToRad(.lon), DegToRad(.lat), 0)
                    ' DEM elevation is looked up for every point, with or without a recorded ele,
                    ' using the DEM folder, manager and priority and interpolation preferences.
                    lTrkComputeData.lSegments(lCont1).points(lCont2).eleDem = GetElevation(lGeoCoord, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)

                    'set extensions
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp = Double.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp = Double.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth = Double.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extHR = Integer.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extCad = Integer.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed = Double.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extCourse = -1
                    lTrkComputeData.lSegments(lCont1).points(lCont2).extBearing = -1
                    If Not IsNothing(.extensions) AndAlso Not IsNothing(.extensions.TrackPointExtension) Then
                        'from xsd TrackPointExtension
                        ' <xsd:element name="atemp" type="Temperature_t" minOccurs="0"/>
                        ' <xsd:element name="wtemp" type="Temperature_t" minOccurs="0"/>
                        ' <xsd:element name="depth" type="Distance_t" minOccurs="0"/>
                        ' <xsd:element name="hr" type="xsd:unsignedByte" minOccurs="0"/>
                        ' <xsd:element name="cad" type="xsd:unsignedByte" minOccurs="0"/>
                        ' <xsd:element name="speed" type="xsd:double" minOccurs="0"/>
                        ' <xsd:element name="course" type="AngleDegrees_t" minOccurs="0"/>
                        ' <xsd:element name="bearing" type="AngleDegrees_t" minOccurs="0"/>

                        If .extensions.TrackPointExtension.patempSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp = .extensions.TrackPointExtension.atemp
                        If .extensions.TrackPointExtension.pwtempSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp = .extensions.TrackPointExtension.wtemp
                        If .extensions.TrackPointExtension.pdepthSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth = .extensions.TrackPointExtension.depth
                        If .extensions.TrackPointExtension.phrSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extHR = .extensions.TrackPointExtension.hr
                        If .extensions.TrackPointExtension.pcadSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extCad = .extensions.TrackPointExtension.cad 'rpm
                        If .extensions.TrackPointExtension.pspeedSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed = .extensions.TrackPointExtension.speed 'm/s
                        If .extensions.TrackPointExtension.pcourseSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extCourse = .extensions.TrackPointExtension.course
                        If .extensions.TrackPointExtension.pbearingSpecified Then lTrkComputeData.lSegments(lCont1).points(lCont2).extBearing = .extensions.TrackPointExtension.bearing

                        'set or define start and stop depth
                        If lCont1 = 0 And lCont2 = 0 Then
                            If .extensions.TrackPointExtension.pdepthSpecified Then lTrkComputeData.lExtDepthStart = .extensions.TrackPointExtension.depth
                        End If
                        If lCont1 = lTrk.trksegCollection.Count - 1 And lCont2 = lTrk.trksegCollection(lCont1).trkptCollection.Count - 1 Then
                            If .extensions.TrackPointExtension.pdepthSpecified Then lTrkComputeData.lExtDepthStop = .extensions.TrackPointExtension.depth
                        End If

                        'set min and max
                        If lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp <> Double.MinValue Then
                            If lTrkComputeData.lExtATempMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp < lTrkComputeData.lExtATempMin Then lTrkComputeData.lExtATempMin = lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp
                            If lTrkComputeData.lExtATempMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp > lTrkComputeData.lExtATempMax Then lTrkComputeData.lExtATempMax = lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp
                        End If
                        If lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp <> Double.MinValue Then
                            If lTrkComputeData.lExtWTempMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp < lTrkComputeData.lExtWTempMin Then lTrkComputeData.lExtWTempMin = lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp
                            If lTrkComputeData.lExtWTempMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp > lTrkComputeData.lExtWTempMax Then lTrkComputeData.lExtWTempMax = lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp
                        End If
                        If lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth <> Double.MinValue Then
                            If lTrkComputeData.lExtDepthMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth < lTrkComputeData.lExtDepthMin Then lTrkComputeData.lExtDepthMin = lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth
                            If lTrkComputeData.lExtDepthMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth > lTrkComputeData.lExtDepthMax Then lTrkComputeData.lExtDepthMax = lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth
                        End If
                        If lTrkComputeData.lSegments(lCont1).points(lCont2).extHR <> Integer.MinValue Then
                            If lTrkComputeData.lExtHRMin = Integer.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extHR < lTrkComputeData.lExtHRMin Then lTrkComputeData.lExtHRMin = lTrkComputeData.lSegments(lCont1).points(lCont2).extHR
                            If lTrkComputeData.lExtHRMax = Integer.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extHR > lTrkComputeData.lExtHRMax Then lTrkComputeData.lExtHRMax = lTrkComputeData.lSegments(lCont1).points(lCont2).extHR
                        End If
                        If lTrkComputeData.lSegments(lCont1).points(lCont2).extCad <> Integer.MinValue Then
                            If lTrkComputeData.lExtCadMin = Integer.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extCad < lTrkComputeData.lExtCadMin Then lTrkComputeData.lExtCadMin = lTrkComputeData.lSegments(lCont1).points(lCont2).extCad
                            If lTrkComputeData.lExtCadMax = Integer.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extCad > lTrkComputeData.lExtCadMax Then lTrkComputeData.lExtCadMax = lTrkComputeData.lSegments(lCont1).points(lCont2).extCad
                        End If
                        If lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed <> Double.MinValue Then
                            If lTrkComputeData.lExtSpeedMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed < lTrkComputeData.lExtSpeedMin Then lTrkComputeData.lExtSpeedMin = lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed
                            If lTrkComputeData.lExtSpeedMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed > lTrkComputeData.lExtSpeedMax Then lTrkComputeData.lExtSpeedMax = lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed
                        End If
                    End If
                End With
            Next
        Next
        'average speed, uphill, downhill, slope
        If lTrkComputeData.lDisTotal <> Double.MinValue AndAlso lTrkComputeData.lTimTotal <> Double.MinValue AndAlso lTrkComputeData.lTimTotal <> 0 Then lTrkComputeData.lSpeAverage = lTrkComputeData.lDisTotal / (lTrkComputeData.lTimTotal / 3600)
        If lTrkComputeData.lDisTotal <> Double.MinValue AndAlso lTrkComputeData.lTimMotion <> Double.MinValue AndAlso lTrkComputeData.lTimMotion <> 0 Then lTrkComputeData.lSpeAverageMotion = lTrkComputeData.lDisTotal / (lTrkComputeData.lTimMotion / 3600)
        If lTrkComputeData.lDisFlat <> Double.MinValue AndAlso lTrkComputeData.lTimFlat <> Double.MinValue AndAlso lTrkComputeData.lTimFlat <> 0 Then lTrkComputeData.lSpeAverageFlat = lTrkComputeData.lDisFlat / (lTrkComputeData.lTimFlat / 3600)
        If lTrkComputeData.lDisUphill <> Double.MinValue AndAlso lTrkComputeData.lTimUphill <> Double.MinValue AndAlso lTrkComputeData.lTimUphill <> 0 Then lTrkComputeData.lSpeAverageUphill = lTrkComputeData.lDisUphill / (lTrkComputeData.lTimUphill / 3600)
        If lTrkComputeData.lDisDownhill <> Double.MinValue AndAlso lTrkComputeData.lTimDownhill <> Double.MinValue AndAlso lTrkComputeData.lTimDownhill <> 0 Then lTrkComputeData.lSpeAverageDownhill = lTrkComputeData.lDisDownhill / (lTrkComputeData.lTimDownhill / 3600)
        If lTrkComputeData.lAltTotUphill <> Double.MinValue AndAlso lTrkComputeData.lTimUphill <> Double.MinValue AndAlso lTrkComputeData.lTimUphill <> 0 Then lTrkComputeData.lRatUphill = lTrkComputeData.lAltTotUphill / (lTrkComputeData.lTimUphill / 3600)
        If lTrkComputeData.lAltTotDownhill <> Double.MinValue AndAlso lTrkComputeData.lTimDownhill <> Double.MinValue AndAlso lTrkComputeData.lTimDownhill <> 0 Then lTrkComputeData.lRatDownhill = lTrkComputeData.lAltTotDownhill / (lTrkComputeData.lTimDownhill / 3600)
        ' Average slope percent and degrees use total climb over uphill distance, and total
        ' descent over downhill distance.
        If lTrkComputeData.lAltTotUphill <> Double.MinValue AndAlso lTrkComputeData.lDisUphill <> Double.MinValue AndAlso lTrkComputeData.lDisUphill <> 0 Then lTrkComputeData.lSloPercAverageUphill = 100 * lTrkComputeData.lAltTotUphill / lTrkComputeData.lDisUphill
        If lTrkComputeData.lAltTotDownhill <> Double.MinValue AndAlso lTrkComputeData.lDisDownhill <> Double.MinValue AndAlso lTrkComputeData.lDisDownhill <> 0 Then lTrkComputeData.lSloPercAverageDownhill = 100 * lTrkComputeData.lAltTotDownhill / lTrkComputeData.lDisDownhill
        If lTrkComputeData.lAltTotUphill <> Double.MinValue AndAlso lTrkComputeData.lDisUphill <> Double.MinValue AndAlso lTrkComputeData.lDisUphill <> 0 Then lTrkComputeData.lSloDegAverageUphill = RadToDeg(Math.Atan(lTrkComputeData.lAltTotUphill / lTrkComputeData.lDisUphill))
        If lTrkComputeData.lAltTotDownhill <> Double.MinValue AndAlso lTrkComputeData.lDisDownhill <> Double.MinValue AndAlso lTrkComputeData.lDisDownhill <> 0 Then lTrkComputeData.lSloDegAverageDownhill = RadToDeg(Math.Atan(lTrkComputeData.lAltTotDownhill / lTrkComputeData.lDisDownhill))

        ' Second pass: it reads the distances, times and elevations the first pass stored for
        ' points on both sides, so it cannot be folded into the first pass.
        For lCont1 As Integer = 0 To lTrk.trksegCollection.Count - 1
            For lCont2 As Integer = 0 To lTrk.trksegCollection(lCont1).trkptCollection.Count - 1
                With lTrk.trksegCollection(lCont1).trkptCollection(lCont2)

                    ' Half of distanceForSlope is walked each way, so the window spans roughly
                    ' distanceForSlope centred on the point.
                    Dim lPntStartF As DistEleTimeType = TrkGetPointForward(lTrkComputeData.lSegments, lCont1, lCont2, CDbl(gPreferences.statistic.distanceForSlope / 2)) 'compute forward
                    Dim lPntStartB As DistEleTimeType = TrkGetPointBackward(lTrkComputeData.lSegments, lCont1, lCont2, CDbl(gPreferences.statistic.distanceForSlope / 2)) 'compute backward
                    Dim lDistBF As Double = Double.MinValue
                    Dim lTimeBF As Double = Double.MinValue
                    Dim lDiffAltBF As Double = Double.MinValue
                    ' At the first and last point only one side exists and the elevation
                    ' difference is set to 0, so slope and climb rate there are 0.
                    If lCont1 = 0 And lCont2 = 0 Then
                        'first point
                        lDistBF = lPntStartF.distance
                        lTimeBF = lPntStartF.timeSecs
                        lDiffAltBF = 0
                    ElseIf lCont1 = lTrk.trksegCollection.Count - 1 And lCont2 = lTrk.trksegCollection(lCont1).trkptCollection.Count - 1 Then
                        'last point
                        lDistBF = lPntStartB.distance
                        lTimeBF = lPntStartB.timeSecs
                        lDiffAltBF = 0
                    Else
                        'other points
                        lDistBF = lPntStartF.distance + lPntStartB.distance
                        lTimeBF = lPntStartF.timeSecs + lPntStartB.timeSecs
                        lDiffAltBF = lPntStartF.altitude - lPntStartB.altitude
                    End If

                    'compute speed
                    lTrkComputeData.lSegments(lCont1).points(lCont2).speed = 0
                    ' Speed and climb rate stay 0 when the window holds no elapsed time.
                    If lTimeBF > 0 Then lTrkComputeData.lSegments(lCont1).points(lCont2).speed = lDistBF / lTimeBF * 3600

                    'compute rate on hill
                    lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill = 0
                    If lTimeBF > 0 Then lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill = lDiffAltBF / lTimeBF * 3600

                    ' Zero rates and slopes are left out of min/max, so flat or untimed points do
                    ' not pull the minimum to zero.
                    If lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill <> 0 Then
                        If lTrkComputeData.lRatHillMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill < lTrkComputeData.lRatHillMin Then lTrkComputeData.lRatHillMin = lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill
                        If lTrkComputeData.lRatHillMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill > lTrkComputeData.lRatHillMax Then lTrkComputeData.lRatHillMax = lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill
                    End If

                    'calcola pendenze
                    lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc = If(lDistBF = 0, 0, 100 * lDiffAltBF / lDistBF)
                    lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg = If(lDistBF = 0, 0, Math.Atan(lDiffAltBF / lDistBF) * 180 / Math.PI)

                    If lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc <> 0 Then
                        If lTrkComputeData.lSloPercMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc < lTrkComputeData.lSloPercMin Then lTrkComputeData.lSloPercMin = lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc
                        If lTrkComputeData.lSloPercMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc > lTrkComputeData.lSloPercMax Then lTrkComputeData.lSloPercMax = lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc
                    End If
                    If lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg <> 0 Then
                        If lTrkComputeData.lSloDegMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg < lTrkComputeData.lSloDegMin Then lTrkComputeData.lSloDegMin = lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg
                        If lTrkComputeData.lSloDegMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg > lTrkComputeData.lSloDegMax Then lTrkComputeData.lSloDegMax = lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg
                    End If

                    lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure = Double.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature = Double.MinValue
                    lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort = Double.MinValue
                    Dim lPntStop As New FunctionsCoord.GeoCoordRad(DegToRad(.lon), DegToRad(.lat), 0)
                    ' Sun exposure needs time and elevation. It also receives the backward
                    ' window's elevation and distance and the DEM and obstacle preferences, and
                    ' its average field holds a running sum until after the loop.
                    If .ptimeSpecified AndAlso .peleSpecified Then
                        lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure = CalcSunExposure(lPntStop, .timeUtc, CDbl(.ele),
                                                                                                          lPntStartB.altitude, lPntStartB.distance, gDirDem,
                                                                                                          gDemManager, gPreferences.demAv.priority,
                                                                                                          gPreferences.demAv.interpolation, CDbl(gPreferences.statistic.demResolution),
                                                                                                          CDbl(gPreferences.statistic.maxObstacleDistance),
                                                                                                          gPreferences.statistic.woodlandPresence)
                        If lTrkComputeData.lEstSunExposureMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure < lTrkComputeData.lEstSunExposureMin Then lTrkComputeData.lEstSunExposureMin = lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure
                        If lTrkComputeData.lEstSunExposureMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure > lTrkComputeData.lEstSunExposureMax Then lTrkComputeData.lEstSunExposureMax = lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure
                        If lTrkComputeData.lEstSunExposureAve = Double.MinValue Then lTrkComputeData.lEstSunExposureAve = lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure Else lTrkComputeData.lEstSunExposureAve += lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure
                    End If

                    If .ptimeSpecified AndAlso .peleSpecified Then
                        ' Temperature reuses the sun exposure just computed for the same point.
                        lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature = CalcTemperature(lPntStop, .timeUtc, CDbl(.ele), lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure)
                        If lTrkComputeData.lEstTemperatureMin = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature < lTrkComputeData.lEstTemperatureMin Then lTrkComputeData.lEstTemperatureMin = lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature
                        If lTrkComputeData.lEstTemperatureMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature > lTrkComputeData.lEstTemperatureMax Then lTrkComputeData.lEstTemperatureMax = lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature
                        If lTrkComputeData.lEstTemperatureAve = Double.MinValue Then lTrkComputeData.lEstTemperatureAve = lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature Else lTrkComputeData.lEstTemperatureAve += lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature
                    End If

                    ' Effort is computed for each point with elevation, from the activity, the
                    ' point's slope and its estimated temperature.
                    If .peleSpecified AndAlso lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc <> Double.MinValue Then
                        lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort = CalcEffort(lActivityEnum, CDbl(.ele), lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc, lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature)
                        If lTrkComputeData.lEstEffortMax = Double.MinValue OrElse lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort > lTrkComputeData.lEstEffortMax Then lTrkComputeData.lEstEffortMax = lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort
                        If lTrkComputeData.lEstEffortAve = Double.MinValue Then lTrkComputeData.lEstEffortAve = lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort Else lTrkComputeData.lEstEffortAve += lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort
                    End If

                End With
            Next
        Next
        ' The counts are (all points, with elevation, with time, with both). Sun and temperature
        ' sums are divided by points with both, and effort by points with elevation, matching the
        ' conditions under which each was summed. With no such points the average falls back to
        ' Double.MinValue.
        Dim lPoints As (Integer, Integer, Integer, Integer) = GetTrackNumPointsAltitudesTimes(lTrk)
        If lTrkComputeData.lEstSunExposureAve <> Double.MinValue And lPoints.Item4 <> 0 Then lTrkComputeData.lEstSunExposureAve = lTrkComputeData.lEstSunExposureAve / lPoints.Item4 Else lTrkComputeData.lEstSunExposureAve = Double.MinValue
        If lTrkComputeData.lEstTemperatureAve <> Double.MinValue And lPoints.Item4 <> 0 Then lTrkComputeData.lEstTemperatureAve = lTrkComputeData.lEstTemperatureAve / lPoints.Item4 Else lTrkComputeData.lEstTemperatureAve = Double.MinValue
        If lTrkComputeData.lEstEffortAve <> Double.MinValue And lPoints.Item2 <> 0 Then lTrkComputeData.lEstEffortAve = lTrkComputeData.lEstEffortAve / lPoints.Item2 Else lTrkComputeData.lEstEffortAve = Double.MinValue


        ' Kcal is estimated for bike and trekking only, and car leaves it at Double.MinValue. Bike
        ' needs distance, time and climb; trekking needs distance, climb and average speed; both
        ' also use weights from the preferences and the averaged estimates.
        Select Case lActivityEnum
            Case Activity.bike
                If lTrkComputeData.lDisTotal = Double.MinValue OrElse lTrkComputeData.lTimTotal = Double.MinValue OrElse lTrkComputeData.lAltTotUphill = Double.MinValue Then
                Else
                    lTrkComputeData.lEstKcal = CalcBikeKcal(lTrkComputeData.lDisTotal, lTrkComputeData.lTimTotal, lTrkComputeData.lAltTotUphill, CDbl(gPreferences.statistic.bodyWeight),
                                                            CDbl(gPreferences.statistic.bikeWeight),
                                                            lTrkComputeData.lEstSunExposureAve, lTrkComputeData.lEstTemperatureAve, lTrkComputeData.lEstEffortAve)
                End If
            Case Activity.car
            Case Else
                'case Activity.Trekking
                If lTrkComputeData.lDisTotal = Double.MinValue OrElse lTrkComputeData.lAltTotUphill = Double.MinValue OrElse lTrkComputeData.lSpeAverage = Double.MinValue Then
                Else
                    lTrkComputeData.lEstKcal = CalcTrekkingKcal(lTrkComputeData.lDisTotal, lTrkComputeData.lAltTotUphill, lTrkComputeData.lSpeAverage, CDbl(gPreferences.statistic.bodyWeight),
                                                                CDbl(gPreferences.statistic.backpackWeight),
                                                                lTrkComputeData.lEstSunExposureAve, lTrkComputeData.lEstTemperatureAve, lTrkComputeData.lEstEffortAve)
                End If
        End Select
        ' Weight lost is derived only when kcal was computed.
        If lTrkComputeData.lEstKcal <> Double.MinValue Then lTrkComputeData.lEstWeiLostKg = CalcWeightLost(lTrkComputeData.lEstKcal)

        ' Water consumption needs total time and climb and comes back as a (min, max) pair.
        If lTrkComputeData.lTimTotal <> Double.MinValue AndAlso lTrkComputeData.lAltTotUphill <> Double.MinValue Then
            Dim lWaterMinMax As (Double, Double) = CalcWaterConsumption(lActivityEnum, lTrkComputeData.lTimTotal, lTrkComputeData.lAltTotUphill, lTrkComputeData.lEstTemperatureAve)
            lTrkComputeData.lEstWaterConsumptionMin = lWaterMinMax.Item1 : lTrkComputeData.lEstWaterConsumptionMax = lWaterMinMax.Item2
        End If

        'waypoints description
        If lComputeWpt Then
            ' Attaching waypoints and toponyms must follow the first pass because it reads
            ' timeFromBegin and distanceFromBegin.
            lTrkComputeData = TrkSetWaypointsPoints(lTrk, lTrkComputeData)
        End If

        'toponyms description
        If lComputeTop Then
            lTrkComputeData = TrkSetToponymsPoints(lTrk, lTrkComputeData)
        End If

        Return lTrkComputeData
    End Function
    ''' <summary>
    ''' Takes the minimum and maximum of each point's longitude and latitude, then widens each edge
    ''' by 0.01 degrees so waypoints or toponyms just beyond the track ends are still candidates.
    ''' Example: longitudes 10.00 to 10.50 become 9.99 to 10.51.
    ''' </summary>
    Private Function TrkSetBounds(lTrk As XsdGpx.trkType, lTrkComputeData As TrkComputeDataType) As TrkComputeDataType
        lTrkComputeData.lBounds = New XsdGpx.boundsType
        lTrkComputeData.lBounds.minlon = Decimal.MaxValue
        lTrkComputeData.lBounds.maxlon = Decimal.MinValue
        lTrkComputeData.lBounds.minlat = Decimal.MaxValue
        lTrkComputeData.lBounds.maxlat = Decimal.MinValue
        For lCont1 As Integer = 0 To lTrk.trksegCollection.Count - 1
            For lCont2 As Integer = 0 To lTrk.trksegCollection(lCont1).trkptCollection.Count - 1
                If lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lon < lTrkComputeData.lBounds.minlon Then lTrkComputeData.lBounds.minlon = lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lon
                If lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lon > lTrkComputeData.lBounds.maxlon Then lTrkComputeData.lBounds.maxlon = lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lon
                If lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lat < lTrkComputeData.lBounds.minlat Then lTrkComputeData.lBounds.minlat = lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lat
                If lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lat > lTrkComputeData.lBounds.maxlat Then lTrkComputeData.lBounds.maxlat = lTrk.trksegCollection(lCont1).trkptCollection(lCont2).lat
            Next
        Next

        'widen track bounds box in order to select wpt/toponyms behind track's limiting waypoints
        lTrkComputeData.lBounds.minlon -= 0.01D
        lTrkComputeData.lBounds.maxlon += 0.01D
        lTrkComputeData.lBounds.minlat -= 0.01D
        lTrkComputeData.lBounds.maxlat += 0.01D

        Return lTrkComputeData
    End Function

    ''' <summary>
    ''' Collects the waypoints of each loaded gpx file that lie inside lBounds, edges included, and
    ''' are visible, meaning shapevis is unspecified or True.
    ''' </summary>
    Private Function TrkSetWaypoints(lTrkComputeData As TrkComputeDataType) As TrkComputeDataType
        ' With no loaded gpx files nothing is collected and lWpt stays Nothing, which
        ' TrkSetWaypointsPoints treats as nothing to attach.
        If IsNothing(gGpxs.gpxFileCollection) Then Return lTrkComputeData
        For lCont1 As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
            For lCont2 As Integer = 0 To gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection.Count - 1
                'check if the waypoint is inside bounds
                If gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).lon >= lTrkComputeData.lBounds.minlon And gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).lon <= lTrkComputeData.lBounds.maxlon _
                        And gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).lat >= lTrkComputeData.lBounds.minlat And gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).lat <= lTrkComputeData.lBounds.maxlat _
                        And (Not gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).extensions.wptoptions.pshapevisSpecified Or gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).extensions.wptoptions.shapevis) Then
                    Dim lNum As Integer = 0
                    ' The array grows by one slot per match; the first match creates it with ReDim
                    ' (0).
                    If IsNothing(lTrkComputeData.lWpt) Then
                        ReDim lTrkComputeData.lWpt(0)
                    Else
                        lNum = UBound(lTrkComputeData.lWpt) + 1
                        ReDim Preserve lTrkComputeData.lWpt(lNum)
                    End If
                    ' With one comment row the label is the first non-empty of name, desc and cmt.
                    ' Otherwise it is the name followed by ' - ' and desc, or cmt when desc is
                    ' empty; for example name 'Hut' with desc 'water' gives 'Hut - water'.
                    If gPreferences.altProfile.commentsRows = 1 Then
                        If gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).name <> "" Then
                            lTrkComputeData.lWpt(lNum).description = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).name
                        ElseIf gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).desc <> "" Then
                            lTrkComputeData.lWpt(lNum).description = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).desc
                        ElseIf gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).cmt <> "" Then
                            lTrkComputeData.lWpt(lNum).description = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).cmt
                        End If
                    Else
                        lTrkComputeData.lWpt(lNum).description = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).name
                        If gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).desc <> "" Then
                            lTrkComputeData.lWpt(lNum).description &= " - " & gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).desc
                        ElseIf gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).cmt <> "" Then
                            lTrkComputeData.lWpt(lNum).description &= " - " & gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).cmt
                        End If
                    End If
                    ' An empty label becomes the NoName resource text, while name, desc and cmt
                    ' are still copied unchanged.
                    If lTrkComputeData.lWpt(lNum).description = "" Then lTrkComputeData.lWpt(lNum).description = My.Resources.Messages.NoName
                    lTrkComputeData.lWpt(lNum).name = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).name
                    lTrkComputeData.lWpt(lNum).desc = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).desc
                    lTrkComputeData.lWpt(lNum).cmt = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).cmt
                    lTrkComputeData.lWpt(lNum).lon = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).lon
                    lTrkComputeData.lWpt(lNum).lat = gGpxs.gpxFileCollection(lCont1).gpxs.wptCollection(lCont2).lat
                End If
            Next
        Next
        Return lTrkComputeData
    End Function
    ''' <summary>
    ''' Same selection as TrkSetWaypoints, but for toponyms from each loaded toponym file; a toponym
    ''' is visible when its flag is unspecified or True, and its label is its name or NoName.
    ''' </summary>
    Private Function TrkSetToponyms(lTrkComputeData As TrkComputeDataType) As TrkComputeDataType
        If IsNothing(gToponyms.toponymFileCollection) Then Return lTrkComputeData
        For lCont1 As Integer = 0 To gToponyms.toponymFileCollection.Count - 1
            For lCont2 As Integer = 0 To gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection.Count - 1
                'check if the toponyms is inside bounds
                If gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).lon >= lTrkComputeData.lBounds.minlon And gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).lon <= lTrkComputeData.lBounds.maxlon _
                        And gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).lat >= lTrkComputeData.lBounds.minlat And gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).lat <= lTrkComputeData.lBounds.maxlat _
                        And (Not gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).pvisibleSpecified Or gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).visible) Then
                    Dim lNum As Integer = 0
                    If IsNothing(lTrkComputeData.lTop) Then
                        ReDim lTrkComputeData.lTop(0)
                    Else
                        lNum = UBound(lTrkComputeData.lTop) + 1
                        ReDim Preserve lTrkComputeData.lTop(lNum)
                    End If
                    If gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).name <> "" Then
                        lTrkComputeData.lTop(lNum).description = gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).name
                    End If
                    If lTrkComputeData.lTop(lNum).description = "" Then lTrkComputeData.lTop(lNum).description = My.Resources.Messages.NoName
                    lTrkComputeData.lTop(lNum).name = gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).name
                    lTrkComputeData.lTop(lNum).lon = gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).lon
                    lTrkComputeData.lTop(lNum).lat = gToponyms.toponymFileCollection(lCont1).toponyms.toponymCollection(lCont2).lat
                End If
            Next
        Next
        Return lTrkComputeData
    End Function

    ''' <summary>
    ''' Scans the points in track order for each candidate waypoint. While points are within
    ''' proximityWpt the nearest one is tracked, and when the track moves out of range after a near
    ''' stretch the waypoint is written to that nearest point. A waypoint the track passes several
    ''' times is marked once per pass, and a later waypoint overwrites an earlier one on the same
    ''' point.
    ''' </summary>
    Private Function TrkSetWaypointsPoints(lTrk As XsdGpx.trkType, lTrkComputeData As TrkComputeDataType) As TrkComputeDataType
        If IsNothing(lTrkComputeData.lWpt) Then Return lTrkComputeData

        'search the proximity points (minimum distance from track)
        For lCont1 As Integer = 0 To lTrkComputeData.lWpt.Length - 1
            Dim lMinDist As Double = Double.MaxValue
            Dim lMinSeg As Integer = -1
            Dim lMinPts As Integer = -1
            For lCont2 As Integer = 0 To lTrk.trksegCollection.Count - 1
                For lCont3 As Integer = 0 To lTrk.trksegCollection(lCont2).trkptCollection.Count - 1
                    Dim lGeoCoordW As New GeoCoordRad(DegToRad(lTrkComputeData.lWpt(lCont1).lon), DegToRad(lTrkComputeData.lWpt(lCont1).lat), 0)
                    Dim lGeoCoordP As New GeoCoordRad(DegToRad(lTrk.trksegCollection(lCont2).trkptCollection(lCont3).lon), DegToRad(lTrk.trksegCollection(lCont2).trkptCollection(lCont3).lat), 0)
                    Dim lDist As Double = OrthodromicDistance(lGeoCoordW, lGeoCoordP, gGpxDatum)
                    If lDist <= gPreferences.altProfile.proximityWpt Then
                        If lDist < lMinDist Then 'find point with minimum distance
                            lMinSeg = lCont2 : lMinPts = lCont3 : lMinDist = lDist
                        End If
                    ElseIf lMinDist <> Double.MaxValue Then
                        'point with closest, assign values
                        lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptDescription = lTrkComputeData.lWpt(lCont1).description
                        lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptName = lTrkComputeData.lWpt(lCont1).name
                        lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptDesc = lTrkComputeData.lWpt(lCont1).desc
                        lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptCmt = lTrkComputeData.lWpt(lCont1).cmt
                        lMinDist = Double.MaxValue : lMinSeg = -1 : lMinPts = -1
                    End If
                Next
            Next
            ' Handles a near stretch that lasts until the last point of the track.
            If lMinDist <> Double.MaxValue Then
                'point with closest, assign values
                lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptDescription = lTrkComputeData.lWpt(lCont1).description
                lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptName = lTrkComputeData.lWpt(lCont1).name
                lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptDesc = lTrkComputeData.lWpt(lCont1).desc
                lTrkComputeData.lSegments(lMinSeg).points(lMinPts).wptCmt = lTrkComputeData.lWpt(lCont1).cmt
                lMinDist = Double.MaxValue : lMinSeg = -1 : lMinPts = -1
            End If
        Next

        'compute time and distance from previous proximity point
        Dim lTimePrev As Double = 0
        Dim lDistPrev As Double = 0
        For lCont1 As Integer = 0 To lTrkComputeData.lSegments.Length - 1
            For lCont2 As Integer = 0 To lTrkComputeData.lSegments(lCont1).points.Length - 1
                ' Marks are recognised by a non-empty wptName, so an unnamed waypoint attached to
                ' a point does not start an interval.
                If lTrkComputeData.lSegments(lCont1).points(lCont2).wptName <> "" Or (lCont1 = lTrkComputeData.lSegments.Length - 1 And lCont2 = lTrkComputeData.lSegments(lCont1).points.Length - 1 And lDistPrev <> 0) Then
                    lTrkComputeData.lSegments(lCont1).points(lCont2).wptTimeFromPrev = lTrkComputeData.lSegments(lCont1).points(lCont2).timeFromBegin - lTimePrev
                    lTrkComputeData.lSegments(lCont1).points(lCont2).wptDistanceFromPrev = lTrkComputeData.lSegments(lCont1).points(lCont2).distanceFromBegin - lDistPrev
                    lTimePrev += lTrkComputeData.lSegments(lCont1).points(lCont2).wptTimeFromPrev
                    lDistPrev += lTrkComputeData.lSegments(lCont1).points(lCont2).wptDistanceFromPrev
                End If
            Next
        Next
        Return lTrkComputeData
    End Function
    ''' <summary>
    ''' Unlike waypoints, each toponym is attached at most once: to the nearest point of the whole
    ''' track, the first one on ties, and only when that distance is within proximityTop. The same
    ''' interval pass as for waypoints then runs over toponym marks.
    ''' </summary>
    Private Function TrkSetToponymsPoints(lTrk As XsdGpx.trkType, lTrkComputeData As TrkComputeDataType) As TrkComputeDataType
        If IsNothing(lTrkComputeData.lTop) Then Return lTrkComputeData

        'search the closest point
        For lCont1 As Integer = 0 To lTrkComputeData.lTop.Length - 1
            Dim lMinDist As Double = Double.MaxValue
            Dim lMinSeg As Integer = -1
            Dim lMinPts As Integer = -1
            For lCont2 As Integer = 0 To lTrk.trksegCollection.Count - 1
                For lCont3 As Integer = 0 To lTrk.trksegCollection(lCont2).trkptCollection.Count - 1
                    Dim lGeoCoordT As New GeoCoordRad(DegToRad(lTrkComputeData.lTop(lCont1).lon), DegToRad(lTrkComputeData.lTop(lCont1).lat), 0)
                    Dim lGeoCoordP As New GeoCoordRad(DegToRad(lTrk.trksegCollection(lCont2).trkptCollection(lCont3).lon), DegToRad(lTrk.trksegCollection(lCont2).trkptCollection(lCont3).lat), 0)
                    Dim lDist As Double = OrthodromicDistance(lGeoCoordT, lGeoCoordP, gGpxDatum)
                    If lDist < lMinDist Then 'find point with minimum distance
                        lMinSeg = lCont2 : lMinPts = lCont3 : lMinDist = lDist
                    End If
                Next
            Next
            ' On a track with no points lMinDist stays Double.MaxValue, which fails this test, so
            ' nothing is attached.
            If lMinDist <= gPreferences.altProfile.proximityTop Then
                lTrkComputeData.lSegments(lMinSeg).points(lMinPts).topDescription = lTrkComputeData.lTop(lCont1).description
                lTrkComputeData.lSegments(lMinSeg).points(lMinPts).topName = lTrkComputeData.lTop(lCont1).name
            End If
        Next

        'compute time and distance from previous proximity point
        Dim lTimePrev As Double = 0
        Dim lDistPrev As Double = 0
        For lCont1 As Integer = 0 To lTrkComputeData.lSegments.Length - 1
            For lCont2 As Integer = 0 To lTrkComputeData.lSegments(lCont1).points.Length - 1
                ' Toponym marks are recognised by a non-empty topName, as waypoint marks are by
                ' wptName.
                If lTrkComputeData.lSegments(lCont1).points(lCont2).topName <> "" Or (lCont1 = lTrkComputeData.lSegments.Length - 1 And lCont2 = lTrkComputeData.lSegments(lCont1).points.Length - 1 And lDistPrev <> 0) Then
                    lTrkComputeData.lSegments(lCont1).points(lCont2).topTimeFromPrev = lTrkComputeData.lSegments(lCont1).points(lCont2).timeFromBegin - lTimePrev
                    lTrkComputeData.lSegments(lCont1).points(lCont2).topDistanceFromPrev = lTrkComputeData.lSegments(lCont1).points(lCont2).distanceFromBegin - lDistPrev
                    lTimePrev += lTrkComputeData.lSegments(lCont1).points(lCont2).topTimeFromPrev
                    lDistPrev += lTrkComputeData.lSegments(lCont1).points(lCont2).topDistanceFromPrev
                End If
            Next
        Next
        Return lTrkComputeData
    End Function

    ''' <summary>
    ''' Starting after the given point, adds each following point's distanceFromPrev and
    ''' timeFromPrev until the distance reaches lDistanceForSlope or the last point is passed,
    ''' moving into later segments as needed. The altitude is the elevation of the last point
    ''' reached, or 0 when it has none; from the track's last point the result is all zeros.
    ''' </summary>
    Private Function TrkGetPointForward(lSegments() As TrkSegmentType, iSeg As Integer, iPnt As Integer, ByRef lDistanceForSlope As Double) As DistEleTimeType
        'compute altitude (altitude profile)
        Dim lTrkPointForward As DistEleTimeType = Nothing
        lTrkPointForward.distance = 0
        lTrkPointForward.altitude = 0
        lTrkPointForward.timeSecs = 0

        Dim lIpTmp As Integer = iSeg
        Dim lInTmp As Integer = iPnt
        Do
            ' The walk ends at the track's last point without adding anything further.
            If lIpTmp = lSegments.GetLength(0) - 1 And lInTmp = lSegments(lIpTmp).points.GetLength(0) - 1 Then Exit Do
            If lInTmp = lSegments(lIpTmp).points.GetLength(0) - 1 Then lIpTmp = lIpTmp + 1 : lInTmp = 0 Else lInTmp = lInTmp + 1
            ' Empty segments are skipped; if the track ends in empty segments, the walk stops
            ' there.
            Do While lSegments(lIpTmp).points.GetLength(0) = 0 AndAlso lIpTmp < lSegments.GetLength(0) - 1
                lIpTmp = lIpTmp + 1
            Loop
            If lSegments(lIpTmp).points.GetLength(0) = 0 Then Exit Do
            lTrkPointForward.altitude = If(lSegments(lIpTmp).points(lInTmp).ele <> Double.MinValue, lSegments(lIpTmp).points(lInTmp).ele, 0)
            lTrkPointForward.distance += lSegments(lIpTmp).points(lInTmp).distanceFromPrev
            lTrkPointForward.timeSecs += lSegments(lIpTmp).points(lInTmp).timeFromPrev
            If lTrkPointForward.distance >= lDistanceForSlope Then Exit Do
        Loop

        Return lTrkPointForward
    End Function
    ''' <summary>
    ''' Starts at the given point itself and adds its own distanceFromPrev and timeFromPrev, then
    ''' those of earlier points, moving back across segments. It stops when the distance reaches
    ''' lDistanceForSlope or the first point is reached. The altitude is that of the point whose
    ''' span completed the walk, or 0 if that point has no elevation.
    ''' </summary>
    Private Function TrkGetPointBackward(lSegments() As TrkSegmentType, iSeg As Integer, iPnt As Integer, ByRef lDistanceForSlope As Double) As DistEleTimeType
        'compute altitude (altitude profile)
        Dim lTrkPointBackward As DistEleTimeType = Nothing
        lTrkPointBackward.distance = 0
        lTrkPointBackward.altitude = 0
        lTrkPointBackward.timeSecs = 0

        Dim lIpTmp As Integer = iSeg
        Dim lInTmp As Integer = iPnt
        Do
            lTrkPointBackward.altitude = If(lSegments(lIpTmp).points(lInTmp).ele <> Double.MinValue, lSegments(lIpTmp).points(lInTmp).ele, 0)
            lTrkPointBackward.distance += lSegments(lIpTmp).points(lInTmp).distanceFromPrev
            lTrkPointBackward.timeSecs += lSegments(lIpTmp).points(lInTmp).timeFromPrev
            ' The check runs before stepping back, so the point whose span reaches the target is
            ' the last one included.
            If lTrkPointBackward.distance >= lDistanceForSlope Then Exit Do
            If lIpTmp = 0 And lInTmp = 0 Then Exit Do
            If lInTmp = 0 Then lIpTmp = lIpTmp - 1 : lInTmp = lSegments(lIpTmp).points.GetLength(0) - 1 Else lInTmp = lInTmp - 1
            ' Stepping back from a segment's first point lands on the previous segment's last
            ' point; empty segments, which give index -1, are skipped.
            Do While lInTmp < 0 AndAlso lIpTmp > 0
                lIpTmp = lIpTmp - 1 : lInTmp = lSegments(lIpTmp).points.GetLength(0) - 1
            Loop
            If lInTmp < 0 Then Exit Do
        Loop

        If lIpTmp = 0 And lInTmp = 0 Then
        Else
            If lInTmp = 0 Then lIpTmp = lIpTmp - 1 : lInTmp = lSegments(lIpTmp).points.GetLength(0) - 1 Else lInTmp = lInTmp - 1
        End If
        Return lTrkPointBackward
    End Function

    ''' <summary>
    ''' Distance between a point and the one before it in track order. For a segment's first point,
    ''' the previous point is the last point of the nearest earlier non-empty segment, so with
    ''' segment sizes 3, 0 and 2, point (2,0) pairs with (0,2). Returns 0 for the track's first
    ''' point or when each earlier segment is empty.
    ''' </summary>
    Private Function TrkCalcDist(lTrk As XsdGpx.trkType, iSeg As Integer, iPnt As Integer) As Double
        'compute distance from previous point
        Dim lIsTmp As Integer = iSeg
        Dim lIpTmp As Integer = iPnt
        Dim lGeoCoordP2 As GeoCoordRad = Nothing
        If iSeg = 0 And iPnt = 0 Then
            TrkCalcDist = 0
        Else
            If lIpTmp = 0 Then
                Do
                    lIsTmp = lIsTmp - 1
                    lIpTmp = lTrk.trksegCollection(lIsTmp).trkptCollection.Count - 1
                Loop While lIpTmp < 0 AndAlso lIsTmp > 0
            Else
                lIpTmp = lIpTmp - 1
            End If
            ' No previous point exists when each earlier segment is empty.
            If lIpTmp < 0 Then Return 0
            Dim lGeoCoordP1 As New GeoCoordRad(DegToRad(lTrk.trksegCollection(iSeg).trkptCollection(iPnt).lon), DegToRad(lTrk.trksegCollection(iSeg).trkptCollection(iPnt).lat), 0)
            lGeoCoordP2 = New GeoCoordRad(DegToRad(lTrk.trksegCollection(lIsTmp).trkptCollection(lIpTmp).lon), DegToRad(lTrk.trksegCollection(lIsTmp).trkptCollection(lIpTmp).lat), 0)
            TrkCalcDist = OrthodromicDistance(lGeoCoordP1, lGeoCoordP2, gGpxDatum)
        End If
    End Function
    ''' <summary>
    ''' Seconds from the previous point, found as in TrkCalcDist; 0 when either point lacks a time
    ''' or when there is no previous point.
    ''' </summary>
    Private Function TrkCalcTime(lTrk As XsdGpx.trkType, iSeg As Integer, iPnt As Integer) As Double
        'compute time from previous point
        Dim lIsTmp As Integer = iSeg
        Dim lIpTmp As Integer = iPnt
        If iSeg = 0 And iPnt = 0 Then
            TrkCalcTime = 0
        Else
            If lIpTmp = 0 Then
                Do
                    lIsTmp = lIsTmp - 1
                    lIpTmp = lTrk.trksegCollection(lIsTmp).trkptCollection.Count - 1
                Loop While lIpTmp < 0 AndAlso lIsTmp > 0
            Else
                lIpTmp = lIpTmp - 1
            End If
            If lIpTmp < 0 Then Return 0
            If lTrk.trksegCollection(lIsTmp).trkptCollection(lIpTmp).ptimeSpecified And lTrk.trksegCollection(iSeg).trkptCollection(iPnt).ptimeSpecified Then
                ' Dividing TotalMilliseconds by 1000 keeps sub-second precision, so 1.25 s stays
                ' 1.25.
                TrkCalcTime = (lTrk.trksegCollection(iSeg).trkptCollection(iPnt).time - lTrk.trksegCollection(lIsTmp).trkptCollection(lIpTmp).time).TotalMilliseconds / 1000
            Else
                TrkCalcTime = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Azimuth from the previous point, found as in TrkCalcDist, to this point, computed by
    ''' ComputeAzimuth on gGpxDatum; 0 for the first point.
    ''' </summary>
    Private Function TrkCalcAzi(lTrk As XsdGpx.trkType, iSeg As Integer, iPnt As Integer) As Double
        'compute azimuth from previous point
        Dim lIsTmp As Integer = iSeg
        Dim lIpTmp As Integer = iPnt
        Dim lGeoCoordP2 As GeoCoordRad = Nothing
        If iSeg = 0 And iPnt = 0 Then
            TrkCalcAzi = 0
        Else
            If lIpTmp = 0 Then
                Do
                    lIsTmp = lIsTmp - 1
                    lIpTmp = lTrk.trksegCollection(lIsTmp).trkptCollection.Count - 1
                Loop While lIpTmp < 0 AndAlso lIsTmp > 0
            Else
                lIpTmp = lIpTmp - 1
            End If
            If lIpTmp < 0 Then Return 0
            lGeoCoordP2 = New GeoCoordRad(DegToRad(lTrk.trksegCollection(iSeg).trkptCollection(iPnt).lon), DegToRad(lTrk.trksegCollection(iSeg).trkptCollection(iPnt).lat), 0)
            TrkCalcAzi = ComputeAzimuth(New GeoCoordRad(DegToRad(lTrk.trksegCollection(lIsTmp).trkptCollection(lIpTmp).lon), DegToRad(lTrk.trksegCollection(lIsTmp).trkptCollection(lIpTmp).lat), 0), lGeoCoordP2, gGpxDatum)
        End If
    End Function

    ''' <summary>
    ''' Writes a title line, a header line whose unit labels come from the display unit nicknames,
    ''' and one semicolon-separated, double-quoted line per track point. It reads lTrk and
    ''' lTrkComputeData with the same segment and point indices, so the data must come from
    ''' TrkComputeData on this unchanged track. Values are scaled to display units and rounded to
    ''' the preference decimals, and absent values give empty fields.
    ''' </summary>
    Friend Sub TrkExportCsv(lFilename As String, lTrk As XsdGpx.trkType, lTrkComputeData As TrkComputeDataType)
        'writes the CSV file in tabular format
        Dim fs As FileStream = New FileStream(lFilename, FileMode.Create, FileAccess.Write, FileShare.None)
        Dim sw As StreamWriter = New StreamWriter(fs, Encoding.Default)

        Dim strAct As String = gPreferences.statistic.activity
        ' The activity in the title line follows the same rule as TrkComputeData: the track's own
        ' activity when set, otherwise the preference.
        If Not IsNothing(lTrk.extensions.trkoptions.activity) Then strAct = lTrk.extensions.trkoptions.activity


        ' Quotes in name, desc and cmt are doubled so they stay inside their quoted fields; a name
        ' A "B" is written as A ""B"".
        sw.Write("""" & Replace(lTrk.name, """", """""") & """;""" & Replace(lTrk.desc, """", """""") & """;""" & Replace(lTrk.cmt, """", """""") & """;""" & strAct & """;" & vbCrLf)

        ' Column order here must match the row written at the end of the loop: identification,
        ' coordinates, time, distance, elevation, speed and slope, extension, estimate, waypoint
        ' and toponym columns.
        sw.Write("""" & My.Resources.Messages.ExpSegmentNumber & """;""" & My.Resources.Messages.ExpPointNumber & """;""" & My.Resources.Messages.ExpName & """;""" & My.Resources.Messages.ExpComment & """;""" & My.Resources.Messages.ExpDescription & """;""" & My.Resources.Messages.ExpSource & """;""" & My.Resources.Messages.ExpLink & """;""" & My.Resources.Messages.ExpSymbol & """;""" & My.Resources.Messages.ExpType & """;""" & My.Resources.Messages.ExpCoordinates & " 1"";""" & My.Resources.Messages.ExpCoordinates & " 2"";""" & My.Resources.Messages.ExpDateTime & """;""" &
                 My.Resources.Messages.ExpTimeFromPrevious & """;""" & My.Resources.Messages.ExpTimeFromStart & """;""" & My.Resources.Messages.ExpDistanceFromPrevious & " (" & gDistanceNick & ")"";""" & My.Resources.Messages.ExpDistanceFromStart & " (" & gDistanceNick & ")"";""" & My.Resources.Messages.ExpAzimuthFromPrevious & " (" & gCourseNick & ")"";""" & My.Resources.Messages.ExpElevation & " (" & gElevationNick & ")"";""" & My.Resources.Messages.ExpElevationDEM & " (" & gElevationNick & ")"";""" & My.Resources.Messages.ExpSpeed & " (" & gSpeedNick & ")"";""" & My.Resources.Messages.ExpRateHill & " (" & gRateNick & ")"";""" &
                 My.Resources.Messages.ExpSlopePerc & """;""" & My.Resources.Messages.ExpSlopeDegrees & """;""" &
                 My.Resources.Messages.ExpExtATemp & " (" & gTemperatureNick & ")"";""" & My.Resources.Messages.ExpExtWTemp & " (" & gTemperatureNick & ")"";""" & My.Resources.Messages.ExpExtDepth & " (" & gShortDistanceNick & ")"";""" & My.Resources.Messages.ExpExtHR & " (BPM)"";""" & My.Resources.Messages.ExpExtCad & " (RPM)"";""" & My.Resources.Messages.ExpExtSpeed & " (" & gSpeedNick & ")"";""" & My.Resources.Messages.ExpExtCourse & " (" & gCourseNick & ")"";""" & My.Resources.Messages.ExpExtBearing & " (" & gCourseNick & ")"";""" &
                 My.Resources.Messages.ExpEstSunExposure & """;""" & My.Resources.Messages.ExpEstTemperature & " (" & gTemperatureNick & ")"";""" & My.Resources.Messages.ExpEstEffort & """;""" &
                 My.Resources.Messages.ExpWaypointName & """;""" & My.Resources.Messages.ExpWaypointDesc & """;""" & My.Resources.Messages.ExpWaypointCmt & """;""" & My.Resources.Messages.ExpTimeFromPrevious & """;""" & My.Resources.Messages.ExpDistanceFromPrevious & " (" & gDistanceNick & ")"";""" & My.Resources.Messages.ExpToponym & """;""" & My.Resources.Messages.ExpTimeFromPrevious & """;""" & My.Resources.Messages.ExpDistanceFromPrevious & " (" & gDistanceNick & ")"";" & vbCrLf)


        'compute coord system
        Dim lDefDatum As XsdDatums.datumType = gDefDatum
        ' The default datum and projection are read once and used for every row.
        Dim lDefProjection As XsdMap.projectionType = gDefProjection

        For lCont1 As Integer = 0 To lTrkComputeData.lSegments.Length - 1
            For lCont2 As Integer = 0 To lTrkComputeData.lSegments(lCont1).points.Length - 1
                Dim lWpt As XsdGpx.wptType = lTrk.trksegCollection(lCont1).trkptCollection(lCont2)

                Dim lLinks As String = EncodeGpxLinks(lWpt.linkCollection)

                'compute coord strings
                Dim lCoordLat1 As String = FunctionsCoord.GetCoordString(gPreferences.general.viewDegree, CDbl(lWpt.lon), CDbl(lWpt.lat), gStdDatum, lDefDatum, lDefProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                Dim lCoordLat2 As String = FunctionsCoord.GetCoordString(gPreferences.general.viewDegree2, CDbl(lWpt.lon), CDbl(lWpt.lat), gStdDatum, lDefDatum, lDefProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

                ' With Option Strict Off the rounded Doubles become strings implicitly, so the
                ' decimal separator follows the current culture. Example: 1234.567 with
                ' gDistanceScale 1000 and 2 decimals gives 1.23.
                Dim lDistPnt As String = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).distanceFromPrev / gDistanceScale, gPreferences.distance.decimal)
                Dim lDistTrk As String = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).distanceFromBegin / gDistanceScale, gPreferences.distance.decimal)
                Dim lAzimuth As String = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).azimuthFromPrev / gCourseScale, gPreferences.course.decimal)
                Dim lWptDist As String = "" : If lTrkComputeData.lSegments(lCont1).points(lCont2).wptDistanceFromPrev <> 0 Then lWptDist = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).wptDistanceFromPrev / gDistanceScale, gPreferences.distance.decimal)
                Dim lTopDist As String = "" : If lTrkComputeData.lSegments(lCont1).points(lCont2).topDistanceFromPrev <> 0 Then lTopDist = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).topDistanceFromPrev / gDistanceScale, gPreferences.distance.decimal)

                Dim lDate As String = ""
                Dim lTimePnt As String = ""
                Dim lTimeTrk As String = ""
                Dim lWptTime As String = ""
                Dim lTopTime As String = ""
                Dim lSpeed As String = ""
                ' The date, every time column and the speed are written only for points with a
                ' time; otherwise they stay empty.
                If lTrkComputeData.lSegments(lCont1).points(lCont2).time <> Nothing Then
                    'verify if UTC is specified in file
                    lDate = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).time.ToLocalTime, "G") & ":" & Format(lTrkComputeData.lSegments(lCont1).points(lCont2).time.ToLocalTime, "fff")
                    Dim lh As Integer : Dim lm As Integer : Dim ls As Integer : Dim ls10 As Integer
                    GetTimeComponents(lTrkComputeData.lSegments(lCont1).points(lCont2).timeFromPrev, lh, lm, ls, ls10)
                    ' Durations are written as hours, then two-digit minutes and seconds, then a
                    ' three-digit last part, from the components GetTimeComponents returns.
                    lTimePnt = lh.ToString & ":" & Format(lm, "00") & ":" & Format(ls, "00") & ":" & Format(ls10, "000")
                    GetTimeComponents(lTrkComputeData.lSegments(lCont1).points(lCont2).timeFromBegin, lh, lm, ls, ls10)
                    lTimeTrk = lh.ToString & ":" & Format(lm, "00") & ":" & Format(ls, "00") & ":" & Format(ls10, "000")

                    ' Waypoint and toponym intervals are written only when non-zero, which in
                    ' practice means on marked points.
                    If lTrkComputeData.lSegments(lCont1).points(lCont2).wptTimeFromPrev <> 0 Then
                        GetTimeComponents(lTrkComputeData.lSegments(lCont1).points(lCont2).wptTimeFromPrev, lh, lm, ls, ls10)
                        lWptTime = lh.ToString & ":" & Format(lm, "00") & ":" & Format(ls, "00") & ":" & Format(ls10, "000")
                    End If
                    If lTrkComputeData.lSegments(lCont1).points(lCont2).topTimeFromPrev <> 0 Then
                        GetTimeComponents(lTrkComputeData.lSegments(lCont1).points(lCont2).topTimeFromPrev, lh, lm, ls, ls10)
                        lTopTime = lh.ToString & ":" & Format(lm, "00") & ":" & Format(ls, "00") & ":" & Format(ls10, "000")
                    End If

                    lSpeed = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).speed / gSpeedScale, gPreferences.speed.decimal)
                End If

                Dim lAlt1 As String = ""
                Dim lRate1 As String = ""
                Dim lSlopePerc As String = ""
                Dim lSlopeDeg As String = ""
                ' Elevation, climb rate and slopes are written only for points with their own
                ' elevation.
                If lTrkComputeData.lSegments(lCont1).points(lCont2).ele <> Double.MinValue Then
                    lAlt1 = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).ele / gElevationScale, gPreferences.elevation.decimal).ToString
                    lRate1 = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).rateHill / gRateScale, gPreferences.rate.decimal).ToString
                    lSlopePerc = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).slopePerc, "##0.#")
                    lSlopeDeg = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).slopeDeg, "##0.#")
                End If
                ' The DEM column is left empty when eleDem equals the &H8000S value.
                Dim lAleDem As String = CStr(IIf(lTrkComputeData.lSegments(lCont1).points(lCont2).eleDem <> &H8000S, Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).eleDem / gElevationScale, gPreferences.elevation.decimal).ToString, ""))

                Dim lExtATemp As String = ""
                Dim lExtWTemp As String = ""
                Dim lExtDepth As String = ""
                Dim lExtHR As String = ""
                Dim lExtCad As String = ""
                Dim lExtSpeed As String = ""
                Dim lExtCourse As String = ""
                Dim lExtBearing As String = ""
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp <> Double.MinValue Then
                    ' Temperatures are divided by gTemperatureScale and then shifted by
                    ' gTemperatureOffset before formatting.
                    lExtATemp = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).extATemp / gTemperatureScale + gTemperatureOffset, "#0.#")
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp <> Double.MinValue Then
                    lExtWTemp = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).extWTemp / gTemperatureScale + gTemperatureOffset, "#0.#")
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth <> Double.MinValue Then
                    lExtDepth = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).extDepth / gShortDistanceScale, gPreferences.shortDistance.decimal)
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extHR <> Integer.MinValue Then
                    lExtHR = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).extHR, "##.#")
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extCad <> Integer.MinValue Then
                    lExtCad = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).extCad, "###")
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed <> Double.MinValue Then
                    ' The extension speed is multiplied by 3600 before the speed scale is applied,
                    ' giving the same per-hour basis as the computed speeds.
                    lExtSpeed = Math.Round(lTrkComputeData.lSegments(lCont1).points(lCont2).extSpeed * 3600 / gSpeedScale, gPreferences.speed.decimal) 'from m/s
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extCourse <> -1 Then
                    ' Course and bearing are held in degrees and turned into radians before
                    ' dividing by gCourseScale, so they are scaled like the azimuth column.
                    lExtCourse = Math.Round(DegToRad(lTrkComputeData.lSegments(lCont1).points(lCont2).extCourse) / gCourseScale, gPreferences.course.decimal) 'azimuth  'rad/gCourseScale
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).extBearing <> -1 Then
                    lExtBearing = Math.Round(DegToRad(lTrkComputeData.lSegments(lCont1).points(lCont2).extBearing) / gCourseScale, gPreferences.course.decimal) 'magnetic bearing 'rad/gCourseScale
                End If

                Dim lEstSunExposure As String = ""
                Dim lEstTemperature As String = ""
                Dim lEstEffort As String = ""
                If lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure <> Double.MinValue Then
                    lEstSunExposure = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).estSunExposure, "0.#")
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature <> Double.MinValue Then
                    lEstTemperature = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).estTemperature / gTemperatureScale + gTemperatureOffset, "#0.#")
                End If
                If lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort <> Double.MinValue Then
                    lEstEffort = Format(lTrkComputeData.lSegments(lCont1).points(lCont2).estEffort, "0.#")
                End If

                ' Fields follow the header order above; segment and point numbers are 1-based.
                sw.Write("""" & (lCont1 + 1).ToString & """;""" & (lCont2 + 1).ToString & """;""" & Replace(lWpt.name, """", """""") & """;""" & Replace(lWpt.cmt, """", """""") & """;""" & Replace(lWpt.desc, """", """""") & """;""" & lWpt.src & """;""" & lLinks & """;""" & lWpt.sym & """;""" & lWpt.type & """;""" & lCoordLat1 & """;""" & lCoordLat2 & """;""" & lDate & """;""" & lTimePnt & """;""" & lTimeTrk & """;""" & lDistPnt & """;""" & lDistTrk & """;""" & lAzimuth & """;""" & lAlt1 & """;""" & lAleDem & """;""" & lSpeed & """;""" & lRate1 & """;""" & lSlopePerc & """;""" & lSlopeDeg & """;""" &
                         lExtATemp & """;""" & lExtWTemp & """;""" & lExtDepth & """;""" & lExtHR & """;""" & lExtCad & """;""" & lExtSpeed & """;""" & lExtCourse & """;""" & lExtBearing & """;""" &
                         lEstSunExposure & """;""" & lEstTemperature & """;""" & lEstEffort & """;""" &
                         lTrkComputeData.lSegments(lCont1).points(lCont2).wptName & """;""" & lTrkComputeData.lSegments(lCont1).points(lCont2).wptDesc & """;""" & lTrkComputeData.lSegments(lCont1).points(lCont2).wptCmt & """;""" & lWptTime & """;""" & lWptDist & """;""" & lTrkComputeData.lSegments(lCont1).points(lCont2).topName & """;""" & lTopTime & """;""" & lTopDist & """;" & vbCrLf)
            Next
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Counts the trkpt entries across all segments; an exception is reported as fatal and ends the
    ''' application.
    ''' </summary>
    Friend Function GetTrackNumPoints(trk As XsdGpx.trkType) As Integer
        'Find total points
        Try
            Dim lQtaTot As Integer = 0
            For Each lTrkSeg As XsdGpx.trksegType In trk.trksegCollection
                lQtaTot += lTrkSeg.trkptCollection.Count
            Next
            Return lQtaTot
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function
    ''' <summary>
    ''' Returns (all points, points with elevation, points with time, points with both);
    ''' TrkComputeData divides its averages by the second and fourth counts.
    ''' </summary>
    Friend Function GetTrackNumPointsAltitudesTimes(trk As XsdGpx.trkType) As (Integer, Integer, Integer, Integer)
        'Find total points with alt and time
        Try
            Dim lQtaTot As Integer = 0
            Dim lQtaAlt As Integer = 0
            Dim lQtaTime As Integer = 0
            Dim lQtaBoth As Integer = 0
            For Each lTrkSeg As XsdGpx.trksegType In trk.trksegCollection
                lQtaTot += lTrkSeg.trkptCollection.Count
                For Each lWpt As XsdGpx.wptType In lTrkSeg.trkptCollection
                    If lWpt.peleSpecified Then lQtaAlt += 1
                    If lWpt.ptimeSpecified Then lQtaTime += 1
                    If lWpt.peleSpecified And lWpt.ptimeSpecified Then lQtaBoth += 1
                Next
            Next
            Return (lQtaTot, lQtaAlt, lQtaTime, lQtaBoth)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function


    ''' <summary>
    ''' Route counterpart of TrkComputeData. It computes only distance, time, azimuth and average
    ''' speed, between consecutive route points in list order. An empty route returns right after
    ''' initialisation, with an empty lPoints array and no bounds or names set.
    ''' </summary>
    Friend Function RteComputeData(lRte As XsdGpx.rteType) As RteComputeDataType
        Dim lRteComputeData As RteComputeDataType = Nothing

        'initialize lRteComputeData
        lRteComputeData.lDisTotal = Double.MinValue
        lRteComputeData.lTimTotal = Double.MinValue
        lRteComputeData.lHouStartTravel = Nothing
        lRteComputeData.lHouStopTravel = Nothing
        lRteComputeData.lSpeAverage = Double.MinValue
        ' ReDim to Count - 1 gives an empty array for a route with no points.
        ReDim lRteComputeData.lPoints(lRte.rteptCollection.Count - 1)
        If lRte.rteptCollection.Count = 0 Then Return lRteComputeData 'no points

        'bounds
        lRteComputeData = RteSetBounds(lRte, lRteComputeData)

        'intestazione
        lRteComputeData.lRteName = If(IsNothing(lRte.name), "", lRte.name)
        lRteComputeData.lRteDesc = If(IsNothing(lRte.desc), "", lRte.desc)
        lRteComputeData.lRteCmt = If(IsNothing(lRte.cmt), "", lRte.cmt)

        'calcola le informazioni dettagliate
        For lCont1 As Integer = 0 To lRte.rteptCollection.Count - 1
            Dim lWpt As XsdGpx.wptType = lRte.rteptCollection(lCont1)
            ' Start and stop times come only from the first and last route points, when those
            ' carry a time.
            If lCont1 = 0 AndAlso lWpt.ptimeSpecified Then lRteComputeData.lHouStartTravel = lWpt.time
            If lCont1 = lRte.rteptCollection.Count - 1 AndAlso lWpt.ptimeSpecified Then lRteComputeData.lHouStopTravel = lWpt.time

            'compute distance
            Dim lDist As Double = RteCalcDist(lRte, lCont1)
            ' lDisTotal becomes 0 at the first point, so it holds a number for every non-empty
            ' route.
            If lRteComputeData.lDisTotal = Double.MinValue Then lRteComputeData.lDisTotal = 0
            lRteComputeData.lDisTotal += lDist
            lRteComputeData.lPoints(lCont1).distanceFromPrev = lDist
            lRteComputeData.lPoints(lCont1).distanceFromBegin = lRteComputeData.lDisTotal

            'compute time
            Dim lTime As Double = RteCalcTime(lRte, lCont1)
            ' Zero differences, from missing or equal times, do not start lTimTotal.
            If lTime <> 0 Then
                If lRteComputeData.lTimTotal = Double.MinValue Then lRteComputeData.lTimTotal = 0
                lRteComputeData.lTimTotal += lTime
            End If
            lRteComputeData.lPoints(lCont1).time = If(lWpt.ptimeSpecified, lWpt.time, Nothing)
            lRteComputeData.lPoints(lCont1).timeFromPrev = lTime
            If lRteComputeData.lTimTotal <> Double.MinValue Then lRteComputeData.lPoints(lCont1).timeFromBegin = lRteComputeData.lTimTotal

            'compute azimuth from previous point
            lRteComputeData.lPoints(lCont1).azimuthFromPrev = RteCalcAzi(lRte, lCont1)
        Next
        'velocità media
        If lRteComputeData.lDisTotal <> Double.MinValue AndAlso lRteComputeData.lTimTotal <> Double.MinValue Then lRteComputeData.lSpeAverage = lRteComputeData.lDisTotal / (lRteComputeData.lTimTotal / 3600)

        Return lRteComputeData
    End Function
    ''' <summary>
    ''' Same minimum/maximum scan and 0.01-degree widening as TrkSetBounds, applied to route points.
    ''' </summary>
    Private Function RteSetBounds(lRte As XsdGpx.rteType, lRteComputeData As RteComputeDataType) As RteComputeDataType
        lRteComputeData.lBounds = New XsdGpx.boundsType

        lRteComputeData.lBounds.minlon = Decimal.MaxValue
        lRteComputeData.lBounds.maxlon = Decimal.MinValue
        lRteComputeData.lBounds.minlat = Decimal.MaxValue
        lRteComputeData.lBounds.maxlat = Decimal.MinValue
        For lCont1 As Integer = 0 To lRte.rteptCollection.Count - 1
            If lRte.rteptCollection(lCont1).lon < lRteComputeData.lBounds.minlon Then lRteComputeData.lBounds.minlon = lRte.rteptCollection(lCont1).lon
            If lRte.rteptCollection(lCont1).lon > lRteComputeData.lBounds.maxlon Then lRteComputeData.lBounds.maxlon = lRte.rteptCollection(lCont1).lon
            If lRte.rteptCollection(lCont1).lat < lRteComputeData.lBounds.minlat Then lRteComputeData.lBounds.minlat = lRte.rteptCollection(lCont1).lat
            If lRte.rteptCollection(lCont1).lat > lRteComputeData.lBounds.maxlat Then lRteComputeData.lBounds.maxlat = lRte.rteptCollection(lCont1).lat
        Next

        'widen bounds
        lRteComputeData.lBounds.minlon -= 0.01D
        lRteComputeData.lBounds.maxlon += 0.01D
        lRteComputeData.lBounds.minlat -= 0.01D
        lRteComputeData.lBounds.maxlat += 0.01D

        Return lRteComputeData
    End Function
    ''' <summary>
    ''' Distance from the previous route point in list order; 0 for the first point.
    ''' </summary>
    Private Function RteCalcDist(lRte As XsdGpx.rteType, iWpt As Integer) As Double
        'compute distance from previous point
        Dim lGeoCoordP2 As GeoCoordRad = Nothing
        If iWpt = 0 Then
            RteCalcDist = 0
        Else
            Dim lGeoCoordP1 As New GeoCoordRad(DegToRad(lRte.rteptCollection(iWpt).lon), DegToRad(lRte.rteptCollection(iWpt).lat), 0)
            lGeoCoordP2 = New GeoCoordRad(DegToRad(lRte.rteptCollection(iWpt - 1).lon), DegToRad(lRte.rteptCollection(iWpt - 1).lat), 0)
            RteCalcDist = OrthodromicDistance(lGeoCoordP1, lGeoCoordP2, gGpxDatum)
        End If
    End Function
    ''' <summary>
    ''' Seconds from the previous route point; 0 for the first point or when either time is missing.
    ''' </summary>
    Private Function RteCalcTime(lRte As XsdGpx.rteType, iWpt As Integer) As Double
        'compute time from previous point
        If iWpt = 0 Then
            RteCalcTime = 0
        Else
            If lRte.rteptCollection(iWpt - 1).ptimeSpecified And lRte.rteptCollection(iWpt).ptimeSpecified Then
                RteCalcTime = (lRte.rteptCollection(iWpt).time - lRte.rteptCollection(iWpt - 1).time).TotalMilliseconds / 1000
            Else
                RteCalcTime = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Azimuth from the previous route point to this one on gGpxDatum; 0 for the first point.
    ''' </summary>
    Private Function RteCalcAzi(lRte As XsdGpx.rteType, iWpt As Integer) As Double
        'compute azimuth from previous point
        Dim lGeoCoordP2 As GeoCoordRad = Nothing
        If iWpt = 0 Then
            RteCalcAzi = 0
        Else
            lGeoCoordP2 = New GeoCoordRad(DegToRad(lRte.rteptCollection(iWpt).lon), DegToRad(lRte.rteptCollection(iWpt).lat), 0)
            RteCalcAzi = ComputeAzimuth(New GeoCoordRad(DegToRad(lRte.rteptCollection(iWpt - 1).lon), DegToRad(lRte.rteptCollection(iWpt - 1).lat), 0), lGeoCoordP2, gGpxDatum)
        End If
    End Function

    ''' <summary>
    ''' Writes the route as semicolon-separated quoted lines: a title line, a header, then one line
    ''' per route point. Each line has coordinates in both display formats and the distance and
    ''' azimuth values, which must come from RteComputeData on this route.
    ''' </summary>
    Friend Sub RteExportCsv(lFilename As String, lRte As XsdGpx.rteType, lRteComputeData As RteComputeDataType)
        'writes the CSV file in tabular format
        Dim fs As FileStream = New FileStream(lFilename, FileMode.Create, FileAccess.Write, FileShare.None)
        Dim sw As StreamWriter = New StreamWriter(fs, Encoding.Default)

        sw.Write("""" & Replace(lRte.name, """", """""") & """;""" & Replace(lRte.desc, """", """""") & """;""" & Replace(lRte.cmt, """", """""") & """;" & vbCrLf)

        sw.Write("""" & My.Resources.Messages.ExpPointNumber & """;""" & My.Resources.Messages.ExpName & """;""" & My.Resources.Messages.ExpComment & """;""" & My.Resources.Messages.ExpDescription & """;""" & My.Resources.Messages.ExpSource & """;""" & My.Resources.Messages.ExpLink & """;""" & My.Resources.Messages.ExpSymbol & """;""" & My.Resources.Messages.ExpType & """;""" & My.Resources.Messages.ExpCoordinates & " 1"";""" & My.Resources.Messages.ExpCoordinates & " 2"";""" & My.Resources.Messages.ExpDistanceFromPrevious & " (" & gDistanceNick & ")"";""" & My.Resources.Messages.ExpDistanceFromStart & " (" & gDistanceNick & ")"";""" & My.Resources.Messages.ExpAzimuthFromPrevious & " (" & gCourseNick & ")"";" & vbCrLf)

        'compute coord system
        Dim lDefDatum As XsdDatums.datumType = gDefDatum
        Dim lDefProjection As XsdMap.projectionType = gDefProjection

        For lCont1 As Integer = 0 To lRteComputeData.lPoints.Length - 1
            Dim lWpt As XsdGpx.wptType = lRte.rteptCollection(lCont1)

            Dim lLinks As String = EncodeGpxLinks(lWpt.linkCollection)

            'compute coord strings
            Dim lCoordLat1 As String = FunctionsCoord.GetCoordString(gPreferences.general.viewDegree, CDbl(lWpt.lon), CDbl(lWpt.lat), gStdDatum, lDefDatum, lDefProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
            Dim lCoordLat2 As String = FunctionsCoord.GetCoordString(gPreferences.general.viewDegree2, CDbl(lWpt.lon), CDbl(lWpt.lat), gStdDatum, lDefDatum, lDefProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

            ' Values are scaled to display units, rounded to the preference decimals and turned
            ' into text implicitly, so the decimal separator follows the current culture.
            Dim lDistPnt As String = Math.Round(lRteComputeData.lPoints(lCont1).distanceFromPrev / gDistanceScale, gPreferences.distance.decimal)
            Dim lDistTrk As String = Math.Round(lRteComputeData.lPoints(lCont1).distanceFromBegin / gDistanceScale, gPreferences.distance.decimal)
            Dim lAzimuth As String = Math.Round(lRteComputeData.lPoints(lCont1).azimuthFromPrev / gCourseScale, gPreferences.course.decimal)

            sw.Write("""" & (lCont1 + 1).ToString & """;""" & Replace(lWpt.name, """", """""") & """;""" & Replace(lWpt.cmt, """", """""") & """;""" & Replace(lWpt.desc, """", """""") & """;""" & lWpt.src & """;""" & lLinks & """;""" & lWpt.sym & """;""" & lWpt.type & """;""" & lCoordLat1 & """;""" & lCoordLat2 & """;""" & lDistPnt & """;""" & lDistTrk & """;""" & lAzimuth & """;" & vbCrLf)
        Next
        sw.Close()
    End Sub
End Module
