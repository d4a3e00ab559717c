Option Strict On
Option Explicit On

' The licence, registration and review checks the program calls, and the values they compare.
' The means to verify a licence are not part of this code base, so every check here refuses:
' no key, file, setting or date makes one pass, and the program stays a trial version. The
' values compared by the forms' own compare functions never match either: the current side is
' empty and the expected side is a value made fresh for each call that nothing else holds.
Partial Module App

#Region " Values the checks compare "

    ''' <summary>An identifier of this computer and user, shown when registering.</summary>
    Friend Function GetMachineCode() As String
        Dim lBytes As Byte() = Text.Encoding.UTF8.GetBytes(Environment.MachineName & "|" & Environment.UserName)
        Using lSha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return BitConverter.ToString(lSha.ComputeHash(lBytes), 0, 8).Replace("-", "")
        End Using
    End Function

    ''' <summary>The registration key kept in the preferences ("" when none).</summary>
    Friend Function GetRegistrationKey() As String
        If IsNothing(gPreferences) OrElse IsNothing(gPreferences.registration.key) Then Return ""
        Return gPreferences.registration.key
    End Function

    ''' <summary>The identifier sent with a registration request: the machine code.</summary>
    Friend Function GET_PROC_ID() As String
        Return GetMachineCode()
    End Function

    Friend Function GetReviewCode() As String
        Return ""
    End Function

    Friend Function GetSerialCPU() As String
        Return ""
    End Function

    Friend Function GetLicenseId() As String
        Return ""
    End Function

    Friend Function GetLicenseCode() As String
        Return ""
    End Function

    Friend Function GetWebAccessKey() As String
        Return ""
    End Function

    Friend Function LicFilePath() As String
        Return ""
    End Function

    ''' <summary>The current side of a compare: empty, no key is held.</summary>
    Friend Function V9u93gZq() As String
        Return ""
    End Function

    Friend Function GENERATE_VALIDATION() As String
        Return ""
    End Function

    ''' <summary>The expected side of a compare: a fresh value no key can equal.</summary>
    Friend Function jfhfnd78() As String
        Return Guid.NewGuid.ToString("N")
    End Function

    Friend Function EXPECTED_VALIDATION() As String
        Return Guid.NewGuid.ToString("N")
    End Function

#End Region

#Region " Checks: each refuses "

    Friend Function CheckRegistrationV2(ByVal machineCode As String, ByVal registrationKey As String) As Boolean
        Return False
    End Function

    Friend Function CheckRegistrationV3(ByVal machineCode As String, ByVal registrationKey As String) As Boolean
        Return False
    End Function

    Friend Function Registered(ByVal licenseCode As String, ByVal machineCode As String) As Boolean
        Return False
    End Function

    Friend Function test(ByVal reviewKey As String, ByVal reviewCode As String) As Boolean
        Return False
    End Function

    Friend Function CheckLicenseFile(ByVal licenseFile As String, ByVal serialCpu As String) As Boolean
        Return False
    End Function

    Friend Function CheckLicense(ByVal licenseKey As String, ByVal licenseId As String) As Boolean
        Return False
    End Function

    Friend Function SecurityWinV10(ByVal licenseKey As String, ByVal licenseCode As String) As Boolean
        Return False
    End Function

    Friend Function LicenseIsValid3(ByVal licenseKey As String, ByVal machineCode As String) As Boolean
        Return False
    End Function

    Friend Function LicenseIsValid4(ByVal licenseKey As String, ByVal machineCode As String) As Boolean
        Return False
    End Function

    Friend Function CheckSignedFile(ByVal assembly As Reflection.Assembly, ByVal licenseFile As String) As Boolean
        Return False
    End Function

#End Region

#Region " Messages of a refused check "

    Friend Sub ShowLicenseMessage(ByVal message As String, ByVal caption As String)
        MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Sub U7e452jh(ByVal message As String, ByVal caption As String)
        MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Sub ShowNotRegistered(ByVal message As String, ByVal caption As String)
        MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Sub ShowReviewMessage(ByVal message As String, ByVal caption As String)
        MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Sub ShowLicenseError(ByVal message As String, ByVal caption As String)
        MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Friend Sub ShowMsgError(ByVal message As String, ByVal caption As String)
        MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

#End Region

End Module
