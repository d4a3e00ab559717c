Imports System.IO
Imports System.Text
Imports Cartography

' Members of FunctionsGpx that its callers use and no file holds: the save of a GPX file in a
' format of GpxSaves.xml (the counterpart of LoadFileGpx), the split of a loaded file, and the
' time split that TrkExportCsv formats with.
Partial Friend Module FunctionsGpx

    ''' <summary>
    ''' The save format whose extension (given with or without its dot) matches, case-insensitive;
    ''' the first match wins. Nothing when no format has it.
    ''' </summary>
    Friend Function GetGpxSaveByExtension(ByVal GpxSaves As XsdGpxSaves.gpxSaves, ByVal lExtension As String) As XsdGpxSaves.gpxSaveType
        If IsNothing(lExtension) Then Return Nothing
        Dim lExt As String = lExtension.TrimStart("."c).ToLower
        For lCont As Integer = 0 To GpxSaves.gpxSaveCollection.Count - 1
            If GpxSaves.gpxSaveCollection(lCont).fileExtension.ToLower = lExt Then Return GpxSaves.gpxSaveCollection(lCont)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes lGpx to lFilename in the format lGpxSave. A format without a command is GPX and is
    ''' written directly; any other is converted from a GPX copy in the temp folder by GPSBabel,
    ''' through a generated batch file run by the command interpreter, as LoadFileGpx converts on load, leaving out the kinds of
    ''' objects the format does not take. A failed conversion throws.
    ''' </summary>
    Friend Sub SaveFileGpx(ByVal lGpx As XsdGpx.gpx, ByVal lFilename As String, ByVal lGpxSave As XsdGpxSaves.gpxSaveType)
        If lGpxSave.command = "" Then
            FunctionsXml.SaveGpx(lGpx, lFilename)
            Exit Sub
        End If

        Dim lDirDataTemp As String = Application.UserAppDataPath & "\temp\"
        If Not Directory.Exists(lDirDataTemp) Then Directory.CreateDirectory(lDirDataTemp)
        If File.Exists(lDirDataTemp & "Export.gpx") Then Kill(lDirDataTemp & "Export.gpx")
        FunctionsXml.SaveGpx(lGpx, lDirDataTemp & "Export.gpx")

        Dim lNuke As String = ""
        If Not lGpxSave.waypoints Then lNuke &= ",waypoints"
        If Not lGpxSave.routes Then lNuke &= ",routes"
        If Not lGpxSave.tracks Then lNuke &= ",tracks"

        Dim lError As String = RunGpsBabel("-i gpx -f """ & lDirDataTemp & "Export.gpx"" " & If(lNuke <> "", "-x nuketypes" & lNuke & " ", "") &
                                           "-o " & lGpxSave.command & " -F """ & lFilename.Replace("%", "%%") & """ ")
        If Not IsNothing(lError) Then Throw New Exception(My.Resources.Messages.UnableSaveFile.Replace("{0}", lFilename) & vbCrLf & lError)
    End Sub

    ''' <summary>
    ''' Runs GPSBabel with lArgs through a batch file in the temp folder (the OSGeo4W prerequisites
    ''' first, its output to gpsBabel.log), run by the command interpreter as LoadFileGpx runs its
    ''' own. Nothing when it ends well, else what it wrote on its error stream (or its exit code).
    ''' </summary>
    Friend Function RunGpsBabel(ByVal lArgs As String) As String
        Dim lDirDataTemp As String = Application.UserAppDataPath & "\temp\"
        If Not Directory.Exists(lDirDataTemp) Then Directory.CreateDirectory(lDirDataTemp)
        Dim lFileBat As String = lDirDataTemp & "gpsBabel.bat"
        Using fs As FileStream = New FileStream(lFileBat, FileMode.Create, FileAccess.Write, FileShare.None)
            Using outputFile As New StreamWriter(fs, Encoding.GetEncoding(850)) 'Codepage: OEM Multilingual Latin 1
                outputFile.Write(gOSGeo4WPrerequisites)
                outputFile.Write("""" & gDirOSGeo4W & "\bin\gpsbabel.exe"" -p """" " & lArgs)
                outputFile.Write(" > """ & DirSlash(lDirDataTemp) & "gpsBabel.log""" & vbCrLf)
            End Using
        End Using

        Using myProcess As New Process
            myProcess.StartInfo.FileName = App.ComSpec()
            myProcess.StartInfo.Arguments = "/c """ & lFileBat & """"
            myProcess.StartInfo.UseShellExecute = False
            myProcess.StartInfo.RedirectStandardError = True
            myProcess.StartInfo.RedirectStandardOutput = True
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.Start()
            Dim lErrorS As String = myProcess.StandardError.ReadToEnd()
            myProcess.WaitForExit()
            If myProcess.ExitCode <> 0 Then Return If(lErrorS = "", myProcess.ExitCode.ToString, lErrorS)
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Splits the loaded file of index lIndexFile: every route and every track moves to a new
    ''' unsaved file of its own, appended to lGpxs; the waypoints stay, and a file without
    ''' waypoints keeps its first route or track. Returns the number of new files (0 when the file
    ''' holds a single object or none).
    ''' </summary>
    Friend Function SplitFileGpx(ByVal lGpxs As AppPub.gpxFiles, ByVal lIndexFile As Integer) As Integer
        Dim lGpx As XsdGpx.gpx = lGpxs.gpxFileCollection(lIndexFile).gpxs
        Dim lObjects As New List(Of Object)
        For Each lRte As XsdGpx.rteType In lGpx.rteCollection
            lObjects.Add(lRte)
        Next
        For Each lTrk As XsdGpx.trkType In lGpx.trkCollection
            lObjects.Add(lTrk)
        Next
        ' The first route or track stays where it is when there are no waypoints to keep.
        If lGpx.wptCollection.Count = 0 AndAlso lObjects.Count > 0 Then lObjects.RemoveAt(0)
        If lObjects.Count = 0 Then Return 0

        For Each lObject As Object In lObjects
            Dim lNew As New XsdGpx.gpx
            If TypeOf lObject Is XsdGpx.rteType Then
                lGpx.rteCollection.Remove(lObject)
                lNew.rteCollection.Add(CType(lObject, XsdGpx.rteType))
            Else
                lGpx.trkCollection.Remove(lObject)
                lNew.trkCollection.Add(CType(lObject, XsdGpx.trkType))
            End If
            Cartography.FunctionsGpx.SetGpxBounds(lNew)
            lGpxs.gpxFileCollection.Add()
            With lGpxs.gpxFileCollection(lGpxs.gpxFileCollection.Count - 1)
                .gpxs = lNew
                .fileNameGpx = ""
                .flModGpx = True
            End With
        Next
        Cartography.FunctionsGpx.SetGpxBounds(lGpx)
        lGpxs.gpxFileCollection(lIndexFile).flModGpx = True
        Return lObjects.Count
    End Function

    ''' <summary>
    ''' Splits a number of seconds into whole hours, minutes, seconds and milliseconds, e.g.
    ''' 3723.5 gives 1, 2, 3 and 500.
    ''' </summary>
    Private Sub GetTimeComponents(ByVal lSeconds As Double, ByRef lHours As Integer, ByRef lMinutes As Integer, ByRef lSecs As Integer, ByRef lMilliseconds As Integer)
        Dim lTs As TimeSpan = TimeSpan.FromMilliseconds(Math.Round(lSeconds * 1000))
        lHours = CInt(Math.Floor(lTs.TotalHours))
        lMinutes = lTs.Minutes
        lSecs = lTs.Seconds
        lMilliseconds = lTs.Milliseconds
    End Sub

End Module
