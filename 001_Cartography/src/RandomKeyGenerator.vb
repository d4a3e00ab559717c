''' <summary>
''' Random key of KeyChars characters drawn from KeyLetters and KeyNumbers; with OnlyCapitals the
''' letters are upper case.
''' </summary>
Public Class RandomKeyGenerator

    Private Shared ReadOnly mRandom As New Random

    Public Property KeyLetters As String = ""
    Public Property KeyNumbers As String = ""
    Public Property KeyChars As Integer
    Public Property OnlyCapitals As Boolean

    Public Function Generate() As String
        Dim chars As String = If(OnlyCapitals, KeyLetters.ToUpper, KeyLetters) & KeyNumbers
        Dim key As New Text.StringBuilder
        SyncLock mRandom
            For i As Integer = 1 To KeyChars
                key.Append(chars(mRandom.Next(chars.Length)))
            Next
        End SyncLock
        Return key.ToString
    End Function

End Class
