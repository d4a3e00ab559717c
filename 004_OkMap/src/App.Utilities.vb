' Small helpers of the App module that the utility and list forms call: the command interpreter
' that runs the program's batch files, the low and high words of a window message parameter (the
' WebView2 windows' context menus) and a random name suffix (the map servers list's copy command).
Partial Module App

    ''' <summary>
    ''' The command interpreter that runs the batch files the program writes (started as
    ''' "cmd /c file.bat"): the one COMSPEC names, else the cmd stand-in built beside the program.
    ''' </summary>
    Friend Function ComSpec() As String
        Dim lComSpec As String = Environment.GetEnvironmentVariable("ComSpec")
        If String.IsNullOrEmpty(lComSpec) Then lComSpec = IO.Path.Combine(Application.StartupPath, "cmd.exe")
        Return lComSpec
    End Function

    ''' <summary>The low 16 bits of a message parameter (e.g. the x position of a mouse press).</summary>
    Friend Function GetLoWord(ByVal value As Long) As Integer
        Return CInt(value And &HFFFFL)
    End Function

    ''' <summary>The next 16 bits of a message parameter (e.g. the y position of a mouse press).</summary>
    Friend Function GetHiWord(ByVal value As Long) As Integer
        Return CInt((value >> 16) And &HFFFFL)
    End Function

    Private mRandomString As New Random()

    ''' <summary>A string of the given length made of random letters and digits.</summary>
    Friend Function GetRandomString(ByVal length As Integer) As String
        Const cChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim lChars(length - 1) As Char
        For i As Integer = 0 To length - 1
            lChars(i) = cChars(mRandomString.Next(cChars.Length))
        Next
        Return New String(lChars)
    End Function

End Module
