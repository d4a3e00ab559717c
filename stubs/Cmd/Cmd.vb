' Stand-in for Windows' command interpreter (cmd.exe), as the program starts it: "cmd /c <batch
' file>" or "cmd /c <command line>"; "cmd /k ..." runs the same, then stays open as an interactive
' /bin/sh (on the terminal the program was started from) with the variables the batch set. The batch files the program writes hold "@echo off", "set
' NAME=VALUE" lines (the OSGeo4W prerequisites) and command lines such as
'   "<OSGeo4W>\bin\gdalinfo.exe" -json "<file>" > "<log>"
' Each line is read as cmd reads it (%NAME% and %% expanded, double quotes group, > < | & kept) and
' run by /bin/sh: backslashes become slashes, ';' in a set value becomes ':', and a program named
' X.exe that does not exist runs as X (Debian's gdal-bin, geotiff-bin and gpsbabel programs under
' the OSGeo4W folder the program is pointed at, e.g. /usr). The exit code is the last command's.

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Module Cmd

    Function Main(ByVal args As String()) As Integer
        Dim lKeep As Boolean = args.Length >= 2 AndAlso String.Equals(args(0), "/k", StringComparison.OrdinalIgnoreCase)
        If args.Length < 2 OrElse Not (lKeep OrElse String.Equals(args(0), "/c", StringComparison.OrdinalIgnoreCase)) Then
            Console.Error.WriteLine("usage: cmd /c|/k <batch file | command line>")
            Return 1
        End If
        Dim lCode As Integer = RunArgs(args)
        If lKeep Then lCode = RunLine("/bin/sh -i", lCode)
        Return lCode
    End Function

    Private Function RunArgs(ByVal args As String()) As Integer
        Dim lFile As String = args(1).Replace("\"c, "/"c)
        If args.Length = 2 AndAlso File.Exists(lFile) AndAlso Regex.IsMatch(lFile, "\.(bat|cmd)$", RegexOptions.IgnoreCase) Then
            ' Batch files are written in the console's code page (850), as cmd reads them.
            Dim lCode As Integer = 0
            For Each lLine As String In File.ReadAllLines(lFile, Encoding.GetEncoding(850))
                lCode = RunLine(lLine, lCode)
            Next
            Return lCode
        End If
        Dim lLineArgs As New List(Of String)
        For i As Integer = 1 To args.Length - 1
            lLineArgs.Add(If(args(i).Contains(" ") OrElse args(i) = "", """" & args(i) & """", args(i)))
        Next
        Return RunLine(String.Join(" ", lLineArgs), 0)
    End Function

    ''' <summary>Runs one batch line; returns its exit code (the previous one for lines that run nothing).</summary>
    Private Function RunLine(ByVal line As String, ByVal lastCode As Integer) As Integer
        line = line.Trim()
        If line = "" OrElse line.StartsWith("::") OrElse Regex.IsMatch(line, "^@?(echo\s+(off|on)|rem(\s|$))", RegexOptions.IgnoreCase) Then Return lastCode
        line = Regex.Replace(line, "%%|%([^%\s]+)%", Function(m) If(m.Value = "%%", "%", If(Environment.GetEnvironmentVariable(m.Groups(1).Value), "")))
        line = line.Replace("\"c, "/"c)

        Dim lSet As Match = Regex.Match(line, "^@?set\s+([^=]+)=(.*)$", RegexOptions.IgnoreCase)
        If lSet.Success Then
            Environment.SetEnvironmentVariable(lSet.Groups(1).Value.Trim(), lSet.Groups(2).Value.Replace(";"c, ":"c))
            Return 0
        End If

        ' cmd's words to sh's: a quoted part becomes a single-quoted one; outside quotes the characters
        ' sh would read (but cmd passes on as they are) are escaped.
        Dim lSh As New StringBuilder
        Dim lFirstWord As New StringBuilder
        Dim lInFirst As Boolean = True
        Dim i As Integer = 0
        While i < line.Length
            Dim c As Char = line(i)
            If c = """"c Then
                Dim lEnd As Integer = line.IndexOf(""""c, i + 1)
                If lEnd < 0 Then lEnd = line.Length
                Dim lPart As String = line.Substring(i + 1, lEnd - i - 1)
                If lInFirst Then lFirstWord.Append(lPart) Else lSh.Append("'" & lPart.Replace("'", "'\''") & "'")
                i = lEnd + 1
                Continue While
            End If
            If lInFirst AndAlso Char.IsWhiteSpace(c) AndAlso lFirstWord.Length > 0 Then
                lInFirst = False
                lSh.Insert(0, ProgramName(lFirstWord.ToString()))
            End If
            If lInFirst Then
                If Not Char.IsWhiteSpace(c) Then lFirstWord.Append(c)
            ElseIf "$`'*?[]()#~{};!".IndexOf(c) >= 0 Then
                lSh.Append("\"c).Append(c)
            Else
                lSh.Append(c)
            End If
            i += 1
        End While
        If lInFirst Then lSh.Insert(0, ProgramName(lFirstWord.ToString()))

        Using lProcess As New Process()
            lProcess.StartInfo.FileName = "/bin/sh"
            lProcess.StartInfo.Arguments = "-c """ & lSh.ToString().Replace("\", "\\").Replace("""", "\""") & """"
            lProcess.StartInfo.UseShellExecute = False
            lProcess.Start()
            lProcess.WaitForExit()
            Return lProcess.ExitCode
        End Using
    End Function

    ''' <summary>The program of a line, single-quoted for sh; X.exe that does not exist becomes X.</summary>
    Private Function ProgramName(ByVal name As String) As String
        If name.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) AndAlso Not File.Exists(name) Then name = name.Substring(0, name.Length - 4)
        Return "'" & name.Replace("'", "'\''") & "'"
    End Function

End Module
